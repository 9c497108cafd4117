Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("EasyZDOUT.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Aggiornamento() As String
            Get
                Return ResourceManager.GetString("Aggiornamento", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property annulla_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("annulla_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property apri_conf_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apri_conf_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property apri_conf_trasp_z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apri_conf_trasp_z", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property apri_da_file() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apri_da_file", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property apri_da_file_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apri_da_file_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property apri_da_z_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apri_da_z_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Attenzione() As String
            Get
                Return ResourceManager.GetString("Attenzione", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property avanti2_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("avanti2_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property avanti2_trasp_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("avanti2_trasp_ok", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property avanti3_trasp_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("avanti3_trasp_ok", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property avanzata() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("avanzata", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property avanzata1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("avanzata1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property avvertimentoRestart() As String
            Get
                Return ResourceManager.GetString("avvertimentoRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CambioParModbus() As String
            Get
                Return ResourceManager.GetString("CambioParModbus", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property collegamento_485() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collegamento_485", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property collegamento_4851() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collegamento_4851", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property collegamento_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collegamento_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property collegamento_trasp1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collegamento_trasp1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property collegamento_z_digitali() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collegamento_z_digitali", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property collegamento_Z_new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collegamento_Z_new", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property collegamento2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collegamento2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Connessione_seriale() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Connessione_seriale", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ConnessoaZ_D_OUT() As String
            Get
                Return ResourceManager.GetString("ConnessoaZ_D_OUT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property default_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("default_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dip_switch_10_0000000000_new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dip_switch_10_0000000000_new", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dip_switch_10_1000000100_new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dip_switch_10_1000000100_new", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dip_switch_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dip_switch_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dip_switch_4_0100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dip_switch_4_0100", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dip_switch_4_1000() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dip_switch_4_1000", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dip_switch_4_1100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dip_switch_4_1100", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dip_switch_8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dip_switch_8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dip_switch_8_alloff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dip_switch_8_alloff", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ErrLoadFile() As String
            Get
                Return ResourceManager.GetString("ErrLoadFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrLoadFileDef() As String
            Get
                Return ResourceManager.GetString("ErrLoadFileDef", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrLoadFileNotValid() As String
            Get
                Return ResourceManager.GetString("ErrLoadFileNotValid", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Errore() As String
            Get
                Return ResourceManager.GetString("Errore", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrSaveFile() As String
            Get
                Return ResourceManager.GetString("ErrSaveFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FinePrg() As String
            Get
                Return ResourceManager.GetString("FinePrg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property freccia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("freccia", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FwError() As String
            Get
                Return ResourceManager.GetString("FwError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property help_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HelpFile() As String
            Get
                Return ResourceManager.GetString("HelpFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property home() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("home", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property impostaAddrModbus1() As String
            Get
                Return ResourceManager.GetString("impostaAddrModbus1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property indietro3_trasp_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("indietro3_trasp_ok", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property invia_a_z_multipli_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("invia_a_z_multipli_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property invia_a_Z_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("invia_a_Z_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property led_acceso() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("led_acceso", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property led_spento() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("led_spento", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_dratefen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_dratefen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logosmall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logosmall", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mars1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mars1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Messaggio() As String
            Get
                Return ResourceManager.GetString("Messaggio", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ModeIO() As String
            Get
                Return ResourceManager.GetString("ModeIO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ModeMotor() As String
            Get
                Return ResourceManager.GetString("ModeMotor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ModeVal() As String
            Get
                Return ResourceManager.GetString("ModeVal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ModeValMot() As String
            Get
                Return ResourceManager.GetString("ModeValMot", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property modifica() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("modifica", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property modifica_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("modifica_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property modulo_z_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("modulo_z_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property new_conf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("new_conf", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property new_conf_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("new_conf_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NonConnessoaZ_D_OUT() As String
            Get
                Return ResourceManager.GetString("NonConnessoaZ_D_OUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NonTrovatoZ_D_OUT() As String
            Get
                Return ResourceManager.GetString("NonTrovatoZ_D_OUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property nuovaVersione() As String
            Get
                Return ResourceManager.GetString("nuovaVersione", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property offline() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("offline", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property offline_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("offline_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property offline_trasp_Z() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("offline_trasp_Z", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ok_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ok_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property prova_conf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("prova_conf", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property prova_conf_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("prova_conf_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ReadErr() As String
            Get
                Return ResourceManager.GetString("ReadErr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadOk() As String
            Get
                Return ResourceManager.GetString("ReadOk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reset", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ricerca() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ricerca", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ricerca_auto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ricerca_auto", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ricerca_auto_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ricerca_auto_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ricerca_auto_trasp_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ricerca_auto_trasp_ok", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ricerca_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ricerca_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property salva_su_file() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salva_su_file", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property salva_su_file_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salva_su_file_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property salva_su_file1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salva_su_file1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelLoadFile() As String
            Get
                Return ResourceManager.GetString("SelLoadFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelSaveFile() As String
            Get
                Return ResourceManager.GetString("SelSaveFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SendErr() As String
            Get
                Return ResourceManager.GetString("SendErr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SendOk() As String
            Get
                Return ResourceManager.GetString("SendOk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sfondo_easy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sfondo_easy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Sfondo_Easy_New2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sfondo_Easy_New2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sfondo_easy_dratefen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sfondo_easy_dratefen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sfondo_new_dratefen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sfondo_new_dratefen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sfondo_pulsanti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sfondo_pulsanti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sfondo_dratefen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sfondo_dratefen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StConnesso() As String
            Get
                Return ResourceManager.GetString("StConnesso", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StNonConnesso() As String
            Get
                Return ResourceManager.GetString("StNonConnesso", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stop_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stop_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property torna_menu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("torna_menu", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property total() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("total", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property total_trasp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("total_trasp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TrovatoZ_D_OUT() As String
            Get
                Return ResourceManager.GetString("TrovatoZ_D_OUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property versioneAggiornata() As String
            Get
                Return ResourceManager.GetString("versioneAggiornata", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WorkDir() As String
            Get
                Return ResourceManager.GetString("WorkDir", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
