Imports Controlli_Dratefen.Controlli

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Public Shared sezGenerale As String = "GENERAL"
    Public Shared sezHelp As String = "HELP-"

    Public Shared keyWkDir As String = "WORKING DIR"


#Region "chiamate da easysetup"

    Public Shared keyLang As String = "LANGUAGE"
    Public Shared keyStart As String = "FIRSTSTART"
    Public Shared keyUpdate As String = "UPDATE"
    Public Shared keyUpdateName As String = "UPDATE-NAME"


    Public Shared default_ini As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), "default.zdout")

    Public Sub EasySetupInit()
        ' Every other menu item is removed, leaving only the File menu.
        MenuStrip1.Items.Clear()
        MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem1})
    End Sub

#End Region

#Region "Visualizza messaggio"

    ''' <summary>
    ''' carica frame visualizza messaggio
    ''' </summary>
    ''' <param name="s">messaggio da visualizzare</param>
    ''' <returns>la risposta se la scelta è positiva o negativa</returns>
    ''' <remarks></remarks>
    Public Function visualizzaConfermaMsg(ByVal s As String) As Boolean
        Dim frm As New frmVisualizzaMessaggio(2, s, Me.Location, Me.Size)
        ' Only DialogResult.OK counts as confirmation. Closing the dialog any other way returns
        ' False.
        If frm.ShowDialog() = DialogResult.OK Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' carica frame visualizza messaggio
    ''' </summary>
    ''' <param name="s">messaggio da visualizzare</param>
    Public Sub visualizzaMsg(ByVal s As String)
        Dim frm As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' carica frame visualizza messaggio
    ''' </summary>
    ''' <param name="s">messaggio da visualizzare</param>
    Public Sub visualizzaMsgErrore(ByVal s As String, ByVal ex As Exception)
        Dim frm As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        frm.ShowDialog()
        ' The full exception text appears in a second dialog after the first one is closed.
        If Not ex Is Nothing Then
            Dim frme As New frmVisualizzaMessaggio(1, ex.ToString, Me.Location, Me.Size)
            frme.ShowDialog()
        End If
    End Sub

#End Region

#Region "controllo stato"

#End Region


    ''' <summary>
    ''' All'avvio della finestra rende invisibili le varie parti che per adesso non servono.
    ''' </summary>
    Private Sub Procedura_guidata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Every page is moved into tabs in design order and the control is left empty. Removing
        ' index 0 each time keeps tabs(i) equal to the i-th design page, so a page's index in tabs
        ' is the stato that shows it.
        ReDim tabs(TabControl1.TabCount - 1)

        For i = 0 To TabControl1.TabCount - 1
            tabs(i) = TabControl1.TabPages.Item(0)
            TabControl1.TabPages.RemoveAt(0)
        Next


        'seleziono lo stato iniziale 
        stato = 0

        TabControl1.TabPages.Add(tabs(stato))
        TabControl1.TabPages(0).Text = ""

        'abilito i pulsanti di avanzamento progressivo
        btnIndietro.Enabled = False
        btnAvanti.Enabled = True

        ButtonHome.Enabled = True

        'inizializzo lo stato
        txtStato.Text = My.Resources.StNonConnesso

        'scrivo la versione
        Dim oAssemblyName As System.Reflection.AssemblyName = System.Reflection.Assembly.GetExecutingAssembly().GetName()
        Dim oVer As System.Version = oAssemblyName.Version
        ' Minor and build are joined without a separator, so version 1.2.3 shows as "VER 1.23".
        Dim strVersion As String = String.Format("VER {0}.{1}{2}", oVer.Major, oVer.Minor, oVer.Build)
        Me.Label_versione.Text = strVersion

        'leggo working directory
        wkdir = INI_LEGGI(inifile, sezGenerale, keyWkDir, "")

    End Sub

    ''' <summary>
    ''' Serve per cambiare la lingua del programma.
    ''' </summary>
    ''' <param name="b">
    ''' un boolean: se true fa apparire un messaggio di aiuto per far capire all'utente che per
    ''' vedere la lingua sullo schermo deve chiudere e riaprire il programma; se false non fa apparire il messaggio
    ''' </param>
    Private Sub cambiaLingua(ByVal b As Boolean)
        Dim frm As New frmSelezioneLinguaggio(cult)

        ' The language is written only when the user confirms. Cancel leaves the stored language
        ' unchanged.
        If frm.ShowDialog = DialogResult.OK Then

            ' scrivo la lingua scelta nel file di inizializzazione
            INI_SCRIVI(inifile, sezGenerale, keyLang, frm.cult)

            If b Then
                Call visualizzaMsg(My.Resources.avvertimentoRestart)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serve per costruire una Word da 16 bit correttamente. 
    ''' </summary>
    ''' <param name="reply">
    ''' un array di interi: qui viene memorizzata appunto la word creata; essendo per riferimento le 
    ''' cose create qui vengono messe anche in reply
    ''' </param>
    ''' <param name="pos">
    ''' un intero: qui viene memorizzata la posizione dentro il reply dove deve essere messo
    ''' il nuovo numero creato
    ''' </param>
    ''' <param name="s">
    ''' una stringa di caratteri: il numero da 16 bit che bisogna trasformare in 2 numeri da 8 bit
    ''' </param>
    Private Sub buildWord(ByRef reply() As Integer, ByVal pos As Integer, ByVal s As String)
        Dim i As Integer

        ' An odd-length string gets a NUL character appended, so its last character has a high
        ' byte of 0 and the loop bound below stays whole.
        If s.Length Mod 2 <> 0 Then
            s = s & vbNullChar
        End If

        For i = 0 To s.Length / 2 - 1
            ' The second character of each pair goes in the high byte and the first in the low
            ' byte. For example, "AB" gives 66 * 256 + 65 = 16961. reply must have room from pos
            ' for Length / 2 registers.
            reply(pos + i) = Asc(s(2 * i + 1)) * 256 + Asc(s(2 * i))
        Next

    End Sub

    ''' <summary>
    ''' Fa qualcosa?!?!?
    ''' </summary>
    ''' <param name="valore">
    ''' Un intero: il numero da spostare di cui non è ben chiaro il senso
    ''' </param>
    ''' <param name="nr_bit">
    ''' Un intero: il numero che indica di quanto bisogna muovere valore
    ''' </param>
    ''' <returns>
    ''' un intero: il numero che dovrebbe essere passato da difetto
    ''' </returns>
    Private Function Right_Shift(ByVal valore As UInteger, ByVal nr_bit As Integer) As UInteger
        ' Integer division by a power of two matches a logical right shift for unsigned values.
        ' For example, 4660 (0x1234) shifted by 8 gives 18 (0x12).
        Return valore \ (2 ^ nr_bit)
    End Function

    ''' <summary>
    ''' Fa qualcosa?!?!?
    ''' </summary>
    ''' <param name="valore">
    ''' Un intero: il numero da spostare di cui non è ben chiaro il senso
    ''' </param>
    ''' <param name="nr_bit">
    ''' Un intero: il numero che indica di quanto bisogna muovere valore
    ''' </param>
    ''' <returns>
    ''' un intero: il numero che dovrebbe essere passato per eccesso
    ''' </returns>
    Private Function Left_Shift(ByVal valore As UInteger, ByVal nr_bit As Integer) As UInteger
        ' The product is computed as a Double and converted back to UInteger. For example, 3
        ' shifted by 4 gives 48. With VB's default overflow checks, results above
        ' UInteger.MaxValue raise OverflowException instead of losing the high bits.
        Return valore * (2 ^ nr_bit)
    End Function

    Private Sub Procedura_guidata_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' checkConnected leaves the port open after a successful probe, so it is closed here on
        ' exit.
        If mCom.Serial_isOpen Then mCom.Serial_Close()
    End Sub

    ''' <summary>
    ''' quando premi avanti: aumentano di 1 lo stato. Quando passo dallo
    ''' stato 0 allo 1 visualizza il secondo tab altrimenti salta al 4.
    ''' </summary>
    Private Sub btnAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvanti.Click
        If stato = 0 Then
            stato += 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 1 Then
            stato = 2
            txtStato.Text = My.Resources.StNonConnesso
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        ElseIf stato = 4 Then

            setOffline(False)

            ' leggo il baudrate senza il testo indicante il tipo (es rtu rs232)
            Try

                ' The index is saved before the attempt, so going back to the manual page
                ' reselects the baud rate tried last.
                lastBaudRateIndex = Me.cmbModbusBaud.SelectedIndex
                Dim s As String = cmbModbusBaud.Items.Item(cmbModbusBaud.SelectedIndex)
                ' Baud items must start with the number followed by a space. Text without a space
                ' makes Substring throw, and the Catch below reports "not connected".
                s = s.Substring(0, s.IndexOf(" "))
                ' il modulo non è connesso ricerca offline ==> stato 3
                If checkConnected(cmbModbusCom.Items.Item(cmbModbusCom.SelectedIndex), CInt(s), Me.cmbModbusParity.SelectedIndex, CInt(Me.numModbusAddr.Value)) Then
                    If check_fw_rel(cmbModbusCom.Items.Item(cmbModbusCom.SelectedIndex), CInt(s), Me.cmbModbusParity.SelectedIndex, CInt(Me.numModbusAddr.Value)) Then
                        ' Polling of the port list stops once a module is confirmed.
                        Timer2.Stop()
                        stato = 9
                        btnAvanti.Enabled = False
                        btnIndietro.Enabled = True
                        'visualizzo la scritta connesso
                        visualizzaMsg(My.Resources.ConnessoaZ_D_OUT + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + s + " Parity : " + cmbModbusParity.SelectedItem)
                        'visualizzo come connesso
                        showStato()
                    Else
                        ' firmware non adatto
                        visualizzaMsg(My.Resources.FwError)
                        ' imposto come stato visualizzato quello non connesso
                        txtStato.Text = My.Resources.StNonConnesso
                    End If

                Else
                    visualizzaMsg(My.Resources.NonConnessoaZ_D_OUT)
                    ' imposto come stato visualizzato quello non connesso
                    txtStato.Text = My.Resources.StNonConnesso
                End If
            Catch ex As Exception
                visualizzaMsg(My.Resources.NonConnessoaZ_D_OUT)
                ' imposto come stato visualizzato quello non connesso
                txtStato.Text = My.Resources.StNonConnesso
            End Try

        ElseIf stato = 5 Then
            ' With error mode index 0 the safety page (6) is skipped. btnIndietro_Click mirrors
            ' this choice for stato 7, so both must change together.
            If ComboBoxErrorMode.SelectedIndex = 0 Then
                stato = 7

                stato7()
            Else
                stato = 6

                stato6()
            End If

            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

        ElseIf stato = 6 Then
            stato = 7

            stato7()

            btnIndietro.Enabled = True
            btnAvanti.Enabled = True


        ElseIf stato = 7 Then
            stato = 8

            Stato_8()

            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

        ElseIf stato = 8 Then
            stato = 9

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If

        nuovaTab()

    End Sub

    ''' <summary>
    ''' visualizza lo stato connesso
    ''' </summary>
    Private Sub showStato()
        txtStato.Text = My.Resources.StConnesso
        ' The firmware value is appended straight after the connected text, with no separator.
        txtStato.Text &= String.Format("{0}", fw)
    End Sub

    ''' <summary>
    ''' Serve per cambiare il tabulator; praticamente nasconde quello passato e fa vedere quello dopo.
    ''' </summary>
    Private Sub nuovaTab()
        ' This assumes exactly one page is on screen. stato must be a valid index into tabs,
        ' otherwise Add throws after the current page is already gone.
        ' The focus leaves the page first: Mono's TabControl throws in OnEnter when the page that
        ' holds the focused control (a page button clicked with the mouse) is removed.
        TabControl1.Focus()
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.TabPages.Add(tabs(stato))
        TabControl1.TabPages(0).Text = ""
    End Sub

#Region "modalita interazione"
    ''' <summary>
    ''' ricerca il modulo sulle com disponibili con i parametri di fabbrica
    ''' </summary>
    Private Function ricercaOffline() As Boolean
        Dim AvbCom As String() = mCom.Get_Serial() 'array delle com da testare
        ' Sorting is by text, so "COM10" sorts before "COM3". After reversing, {COM1, COM10, COM3}
        ' is tried as COM3, COM10, COM1.
        Array.Sort(AvbCom)
        ' le ordino al contrario cosi in caso di assenza di importati da usb ingannano sempre ricerca online
        Array.Reverse(AvbCom)

        If AvbCom.Length > 0 Then
            'indempio le Com in combo
            cmbModbusCom.Items.Clear()
            cmbModbusCom.Items.AddRange(AvbCom)
            'seleziono la prima
            cmbModbusCom.SelectedIndex = 0


            ' Only factory settings are tried: 38400 baud, no parity, address 1. A port that
            ' answers but fails the firmware check ends the search at once, and later ports are
            ' not tried.
            For idCom As Integer = 0 To AvbCom.Length - 1
                ' se apre la com alla baudrate
                If checkConnected(AvbCom(idCom), 38400, 0, 1) Then
                    ' se e la com giusta
                    If check_fw_rel(AvbCom(idCom), 38400, 0, 1) Then
                        Timer2.Stop()
                        cmbModbusCom.SelectedIndex = idCom
                        'assegno parity none
                        cmbModbusParity.SelectedIndex = 0
                        'assegno address 1
                        numModbusAddr.Value = 1
                        'assegno baudrate l'indice dove si collega
                        cmbModbusBaud.SelectedIndex = defaultBaudRateIndex

                        ' visualizzo la scritta connesso
                        visualizzaMsg(My.Resources.ConnessoaZ_D_OUT + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + "38400" + " Parity : " + cmbModbusParity.SelectedItem)
                        'visualizzo come connesso
                        showStato()
                        Return True
                    Else
                        ' firmware non adatto
                        visualizzaMsg(My.Resources.FwError)
                        ' imposto come stato visualizzato quello non connesso
                        txtStato.Text = My.Resources.StNonConnesso
                        Return False
                    End If
                End If
            Next
        End If

        txtStato.Text = My.Resources.StNonConnesso
        Return False
    End Function

    ''' <summary>
    ''' Ricerca automatica. Avvia ricerca automatica al click del pulsante
    ''' </summary>
    ''' <param name="sender">Mandatorio</param>
    ''' <param name="e">Mandatorio</param>
    ''' <remarks></remarks>
    Private Sub btnRicercaAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaAut.Click


        setOffline(False)

        ' Page 3 shows the search progress. No Back case exists for stato 3, so both buttons stay
        ' disabled while Timer3 runs.
        stato = 3

        ' nascondo il tabulator che non serve
        Me.nuovaTab()

        setOffline(False)
        'inibisco avanti e indietro
        btnIndietro.Enabled = False
        btnAvanti.Enabled = False
        ' ricerca aut ha inizio 
        pBarRicercaAut.Value = 0

        ' indirizzo iniziale fino alla massima combinazione
        ricautAddr = 1

        'indice del baud rate dove connetersi sia a 9600 che a 38400
        ricautBaud = 6

        'indice parity senza parità
        ricautParity = 0

        ' avvio ricerca automatica 
        ricautComs = mCom.Get_Serial()
        Array.Sort(ricautComs)
        ' le ordino al contrario cosi in caso di assenza di importati da usb ingannano sempre ricerca online
        Array.Reverse(ricautComs)

        If ricautComs.Length > 0 Then
            ricautIndCom = 0

            ra_index = 0
            ra_newAddr = False


            ' Each ra_values entry is read as "baudIndex,parity,min-max". Two comma-separated
            ' fields are skipped, and the address range is split on "-".
            Dim total As Integer = 0
            For i As Integer = 0 To ra_values.Length - 1
                Dim str As String = ra_values(i)
                str = str.Substring(str.IndexOf(",") + 1)
                str = str.Substring(str.IndexOf(",") + 1)

                Dim addr_min As String = str.Substring(0, str.IndexOf("-"))
                Dim addr_max As String = str.Substring(str.IndexOf("-") + 1)

                total += CInt(addr_max) - CInt(addr_min) + 1
            Next

            ' This is one attempt per address per entry per port. For example, entries with ranges
            ' 1-10 and 1-5 on 3 ports give (10 + 5) * 3 = 45 ticks.
            ra_total = ricautComs.Length * total

            ra_tent = 1

            ' The search advances one attempt per tick instead of in a loop.
            Timer3.Start()

        Else
            'torno come stato iniziale ad attesa parametri
            stato = 2
            txtStato.Text = My.Resources.StNonConnesso
            'faccio comparire il tabulator che ora serve
            Me.nuovaTab()
            'abilito il pulsante indietro
            btnIndietro.Enabled = True

            ' come avanti inibito
            btnAvanti.Enabled = False

        End If


    End Sub

    ''' <summary>
    ''' connessione manuale. Avvia la connessione manuale
    ''' </summary>
    ''' <param name="sender">mandatorio</param>
    ''' <param name="e">mandatorio</param>
    ''' <remarks></remarks>
    Private Sub btnRicercaMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaMan.Click


        'tolgo lo stato iniziale e metto quello di connessione manuale
        stato = 4

        ' nascondo il tabulator che non serve
        Me.nuovaTab()

        'abilito il pulsante indietro
        btnIndietro.Enabled = True

        'abilito il pulsante avanti
        btnAvanti.Enabled = True

        'seleziono come parita none
        cmbModbusParity.SelectedIndex = 0

        'e come baudrate l'indice corretto di fabbrica
        cmbModbusBaud.SelectedIndex = IIf(defaultBaudRateIndex = lastBaudRateIndex, defaultBaudRateIndex, lastBaudRateIndex)

        'seleziono la com corrente e avvio un timer per vederne anche l'arrivo
        Timer2_action()

        Timer2.Start()

        setOffline(False)

    End Sub

    ''' <summary>
    ''' Serve per verificare che il modulo e collegato
    ''' </summary>
    ''' <param name="com">param.</param>
    ''' <param name="baud">param.</param>
    ''' <param name="p">param.</param>
    ''' <param name="addr">param.</param>
    ''' <returns>Indica se e collegato il modulo</returns>
    ''' <remarks>Mandatorio</remarks>
    Private Function checkConnected(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean
        ' There is only one shared port object, so any port left open by an earlier probe is
        ' closed before reopening with these settings. Every failure path closes the port; on
        ' success it stays open, and FormClosed closes it.
        Try
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If

            Dim parity As IO.Ports.Parity
            ' The mapping 0 = None, 1 = Even, anything else = Odd must match the item order of
            ' cmbModbusParity, whose SelectedIndex is passed in here.
            If p = 0 Then
                parity = IO.Ports.Parity.None
            ElseIf p = 1 Then
                parity = IO.Ports.Parity.Even
            Else
                parity = IO.Ports.Parity.Odd
            End If

            mCom.Serial_Open(com, baud, parity, 8, IO.Ports.StopBits.One, 100, IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 1
            mRtu.Timeout = 300

            mRtu.Address = addr

            Dim b As Integer() = mRtu.Read_Holding_Registers(0, 1)

            ' The high byte of the register identifies the module: any reply from 512 (0x0200)
            ' to 767 (0x02FF) counts as the module.
            If b.Length = 1 AndAlso b(0) \ 256 = 2 Then
                Return True
            Else
                mCom.Serial_Close()
                Return False
            End If
        Catch ex As Exception
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            Return False
        End Try

    End Function
#End Region

    ''' <summary>
    ''' quando premo indietro diminuisce di 1 lo stato. Quando si torna da stato 1
    ''' a 0 torna al primo tab altrimenti va indietro di 3 posti.
    ''' </summary>
    ''' <param name="sender">mandatorio</param>
    ''' <param name="e">mandatorio</param>
    ''' <remarks>non nuova tabella importazioni (stato 7)</remarks>
    Private Sub btnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndietro.Click

        If stato = 0 Then
            stato = 0

            btnIndietro.Enabled = False
            btnAvanti.Enabled = True
        ElseIf stato = 1 Then
            stato = 0

            btnIndietro.Enabled = False
            btnAvanti.Enabled = True

        ElseIf stato = 2 Then
            txtStato.Text = My.Resources.StNonConnesso
            stato = 1

            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

        ElseIf stato = 4 Then

            stato = 2
            txtStato.Text = My.Resources.StNonConnesso

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

        ElseIf stato = 5 Then

            stato = 2
            txtStato.Text = My.Resources.StNonConnesso

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

        ElseIf stato = 6 Then

            stato = 5

            stato5()

            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

        ElseIf stato = 7 Then
            ' This mirrors btnAvanti_Click: error mode index 0 returns to page 5 and skips page 6.
            If ComboBoxErrorMode.SelectedIndex = 0 Then
                stato = 5

                stato5()
            Else
                stato = 6

                stato6()
            End If


            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

        ElseIf stato = 8 Then

            stato = 7

            stato7()

            btnIndietro.Enabled = True
            btnAvanti.Enabled = True


        ElseIf stato = 9 Then

            ' Going back from page 9 always returns to the connection choice on page 2, dropping
            ' the connected status text.
            stato = 2
            txtStato.Text = My.Resources.StNonConnesso

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

        ElseIf stato = 10 Then
            stato = 9

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        ElseIf stato = 11 Then
            stato = 10

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

        ElseIf stato = 12 Then

            stato = 11

            ' Both buttons are disabled on page 11 after returning from 12.
            btnIndietro.Enabled = False
            btnAvanti.Enabled = False

        ElseIf stato = 13 Then
            ' Timer4 runs only for page 13, so it is stopped when leaving it backwards.
            stato = 9
            Timer4.Stop()

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False


        End If

        nuovaTab()

    End Sub

    ''' <summary>
    ''' Serve per andare nella modalità offline
    ''' </summary>
    ''' <param name="sender">mandatorio</param>
    ''' <param name="e">mandatorio</param>
    ''' <remarks></remarks>
    Private Sub btnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffline.Click

        'metto come stato lo stato 9
        stato = 9

        ' nascondo il tabulator che non serve
        Me.nuovaTab()

        'inibisco avanti e abilito indietro
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False

        'Imposto lo stato offline
        setOffline(True)


    End Sub

    ''' <summary>
    ''' modifico offline in base alla necessita  
    ''' </summary>
    ''' <param name="b">param.</param>
    ''' <remarks></remarks>
    Private Sub setOffline(ByVal b As Boolean)

        ' In offline mode the test and load-from-module buttons are disabled. The send buttons
        ' stay enabled in both modes.
        offline = b

        If (b) Then
            btnTestCfg.Enabled = False
            btnLoadStrum.Enabled = False
            btnSendStrum.Enabled = True
            Btn_InviaCfg.Enabled = True
        Else
            btnTestCfg.Enabled = True
            btnLoadStrum.Enabled = True
            btnSendStrum.Enabled = True
            Btn_InviaCfg.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Serve per gestire la ricerca automatica; quando il tick è aperto, esegue il codice sottostante.
    ''' </summary>
    ''' <param name="sender">mandatorio</param>
    ''' <param name="e">mandatorio</param>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Stopping first is needed because the modal message boxes below pump messages and would
        ' let further ticks run. The timer is restarted only at the end of the else branch, when
        ' the search goes on.
        Timer3.Stop()

        ' ra_tent starts at 1 and counts ticks, so the bar reaches 100 only on the last attempt.
        ' For example, 1 * 100 / 45 rounds to 2.
        pBarRicercaAut.Value = ra_tent * 100 / ra_total
        ra_tent += 1

        ' recupero le variabili
        Dim str As String = ra_values(ra_index)
        Dim baudStr As String = str.Substring(0, str.IndexOf(","))
        Dim baudIndex As Integer = Integer.Parse(baudStr)
        str = str.Substring(str.IndexOf(",") + 1)
        ' baudStr first holds the entry's combo index, then the text of that combo item up to its
        ' first space.
        baudStr = cmbModbusBaud.Items.Item(Integer.Parse(baudStr))
        baudStr = baudStr.Substring(0, baudStr.IndexOf(" "))

        Dim parityStr As String = str.Substring(0, str.IndexOf(","))
        str = str.Substring(str.IndexOf(",") + 1)

        Dim addr_min As String = str.Substring(0, str.IndexOf("-"))
        Dim addr_max As String = str.Substring(str.IndexOf("-") + 1)

        ' A range is loaded only when a new entry starts. The flag is cleared once the range is
        ' used up, so the next tick reads the next entry's range.
        If Not ra_newAddr Then
            ra_addr = CInt(addr_min)
            ra_addr_max = CInt(addr_max)

            ra_newAddr = True
        End If

        If checkConnected(ricautComs(ricautIndCom), CInt(baudStr), CInt(parityStr), ra_addr) Then
            If check_fw_rel(ricautComs(ricautIndCom), CInt(baudStr), CInt(parityStr), ra_addr) Then
                ' imposto combo, addr, baud e parity secondo quello riusciti
                cmbModbusCom.Items.Clear()
                cmbModbusCom.Items.AddRange(ricautComs)
                cmbModbusCom.SelectedIndex = ricautIndCom
                cmbModbusBaud.SelectedIndex = baudIndex
                cmbModbusParity.SelectedIndex = CInt(parityStr)
                numModbusAddr.Value = ra_addr

                ' vado su ok
                stato = 9
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False

                ' assegno il tabulator giusto
                Me.nuovaTab()

                ' vario lo stato 
                visualizzaMsg(My.Resources.ConnessoaZ_D_OUT + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + baudStr + " Parity : " + cmbModbusParity.SelectedItem)
                'visualizzo come connesso
                showStato()

            Else
                ' firmware non adatto
                visualizzaMsg(My.Resources.FwError)

                'torno come stato iniziale ad attesa parametri
                stato = 2
                txtStato.Text = My.Resources.StNonConnesso
                'abilito il pulsante indietro
                btnIndietro.Enabled = True

                ' come avanti inibito
                btnAvanti.Enabled = False

                'faccio comparire il tabulator che ora serve
                Me.nuovaTab()
            End If

        Else
            ' The address varies fastest, then the ra_values entry, then the port. Every entry is
            ' tried on one port before moving to the next port.
            ra_addr += 1
            If ra_addr > ra_addr_max Then
                ra_index += 1 ' analizza il prossimo item
                ' The search ends with "not found" only after the last entry on the last port.
                If ra_index = ra_values.Length Then
                    ricautIndCom += 1 ' analizza la prossima com
                    If ricautIndCom = ricautComs.Length Then
                        ' non trova nulla!
                        visualizzaMsg(My.Resources.NonTrovatoZ_D_OUT)

                        ' imposto lo stato come non connesso
                        txtStato.Text = My.Resources.StNonConnesso

                        'torno come stato iniziale ad attesa parametri
                        stato = 2

                        'faccio comparire il tabulator che ora serve
                        Me.nuovaTab()
                        'abilito il pulsante indietro
                        btnIndietro.Enabled = True

                        ' come avanti inibito
                        btnAvanti.Enabled = False
                        Exit Sub
                    Else
                        ra_index = 0
                    End If
                End If

                ra_newAddr = False
            End If
            ' reattivo il tick
            Timer3.Start()
        End If

    End Sub

#Region "configurazione"

    ''' <summary>
    ''' Cancella vecchie imp., possibilita import da file
    ''' </summary>
    ''' <param name="sender">mandatorio</param>
    ''' <param name="e">mandatorio</param>
    Private Sub btnNuovaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaCfg.Click

        ' stato importazioni
        stato = 5

        stato5()

        ' nascondo il tabulator che non serve
        Me.nuovaTab()

        'abilito il pulsante indietro
        btnIndietro.Enabled = True

        'abilito il pulsante avanti
        btnAvanti.Enabled = True

        'carica parametri di default
        loadCfgDefFromFile()


    End Sub

    ''' <summary>
    ''' salva la configurazione attuale su file
    ''' </summary>
    ''' <param name="sender">mandatorio</param>
    ''' <param name="e">mandatorio</param>
    Private Sub btnSaveCfgFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCfgFile.Click

        ' apro una finestra
        Try
            Dim sfd As New SaveFileDialog
            sfd.Title = My.Resources.SelSaveFile
            sfd.InitialDirectory = wkdir
            sfd.Filter = "(*.zdout) | *.zdout"

            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim path_file As String = sfd.FileName
                ' The target is recreated empty, so no keys from an older file survive. If a later
                ' write throws, the file keeps only the keys written before it.
                If IO.File.Exists(path_file) Then
                    IO.File.Delete(path_file)
                End If
                ' creo il file apri e chiudi
                IO.File.Create(path_file).Close()
                ' incomincio a scrivere
                INI_SCRIVI(path_file, sezMain, keyMBon, encodeCmb(cmbMBon))
                INI_SCRIVI(path_file, sezMain, keyMBbaud, encodeCmb(cmbMBbaud))
                INI_SCRIVI(path_file, sezMain, keyMBparity, encodeCmb(cmbMBparity))
                INI_SCRIVI(path_file, sezMain, keyMBaddr, CStr(Me.numMBaddr.Value))
                INI_SCRIVI(path_file, sezMain, keyMBdelay, encodeCmb(Me.ComboBoxDelay))
                INI_SCRIVI(path_file, sezMain, keyNoNc, encodeCmb(ComboBoxTipoUscite))
                INI_SCRIVI(path_file, sezMain, KeyOutErrMode, encodeCmb(ComboBoxErrorMode))
                INI_SCRIVI(path_file, sezMain, KeySafeTime, CStr(TrackBarSafeTimer.Value))
                ' Each safety combo index sets one bit: ComboBoxError1 is bit 0 through
                ' ComboBoxError5 at bit 4. For example, indexes 1,0,1,0,0 store 5. An index above
                ' 1 would spill into the next combo's bit.
                INI_SCRIVI(path_file, sezMain, KeyOutSafety, CStr(ComboBoxError1.SelectedIndex + ComboBoxError2.SelectedIndex * 2 + ComboBoxError3.SelectedIndex * 4 + ComboBoxError4.SelectedIndex * 8 + ComboBoxError5.SelectedIndex * 16))


            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrSaveFile, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Salva il contenuto e l indice di una combo. Memorizza testi nei file da caricare con la versione italiana in modo che sia portabile.
    ''' </summary>
    ''' <param name="c">combo box</param>
    ''' <returns>Contenuto salvato del combo</returns>
    Private Function encodeCmb(ByRef c As ComboBox) As String
        ' The format is "text,index". Only the index is read back, and item texts must not contain
        ' a comma, because decodeCmb splits on the first one. With no selection, Items.Item(-1)
        ' throws.
        Return CStr(c.Items.Item(c.SelectedIndex)) & "," & String.Format("{0}", c.SelectedIndex)
    End Function

    ''' <summary>
    ''' Legge e carica una combo box codificata
    ''' </summary>
    ''' <param name="c">combo box</param>
    ''' <param name="s">valore salvato e caricato nella combo</param>
    ''' <remarks></remarks>
    Private Sub decodeCmb(ByRef c As ComboBox, ByVal s As String)
        ' carico solo indice, mai il suo valore (dove ho indice 1 non devo forzare valore 0->0 V; 1-> +-5v)

        Dim indexCmb As String = s.Substring(s.IndexOf(",") + 1)
        ' The part after the first comma is converted to Integer implicitly. A non-numeric value
        ' or an index outside the item list throws to the caller.
        c.SelectedIndex = indexCmb
    End Sub

    ''' <summary>
    ''' Carica file *.zdout
    ''' </summary>
    ''' <param name="sender">mandatorio</param>
    ''' <param name="e">mandatorio</param>
    Private Sub btnLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
        Try
            Dim ofd As New OpenFileDialog
            ofd.CheckFileExists = True
            ofd.Multiselect = False
            ofd.Title = My.Resources.SelLoadFile
            ofd.InitialDirectory = wkdir
            ofd.Filter = "(*.zdout) | *.zdout"

            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim path_file As String = ofd.FileName

                Dim app As Byte

                ' Fields are applied one by one. If a later key fails to convert, the Catch
                ' reports the error but the controls already set keep their new values.
                decodeCmb(cmbMBon, INI_LEGGI(path_file, sezMain, keyMBon, ""))
                decodeCmb(cmbMBbaud, INI_LEGGI(path_file, sezMain, keyMBbaud, ""))
                decodeCmb(cmbMBparity, INI_LEGGI(path_file, sezMain, keyMBparity, ""))
                ' The stored text is converted implicitly. A value outside the control's
                ' Minimum..Maximum throws, and so does the TrackBar below.
                Me.numMBaddr.Value = INI_LEGGI(path_file, sezMain, keyMBaddr, "")
                decodeCmb(Me.ComboBoxDelay, INI_LEGGI(path_file, sezMain, keyMBdelay, ""))
                decodeCmb(ComboBoxTipoUscite, INI_LEGGI(path_file, sezMain, keyNoNc, ""))
                decodeCmb(ComboBoxErrorMode, INI_LEGGI(path_file, sezMain, KeyOutErrMode, ""))
                TrackBarSafeTimer.Value = INI_LEGGI(path_file, sezMain, KeySafeTime, "")
                ' This decodes the mask written on save. A stored 5 sets ComboBoxError1 and
                ' ComboBoxError3 to 1 and the rest to 0.
                app = If(INI_LEGGI(path_file, sezMain, KeyOutSafety, "") And 1, 1, 0)
                ComboBoxError1.SelectedIndex = app
                app = If(INI_LEGGI(path_file, sezMain, KeyOutSafety, "") And 2, 1, 0)
                ComboBoxError2.SelectedIndex = app
                app = If(INI_LEGGI(path_file, sezMain, KeyOutSafety, "") And 4, 1, 0)
                ComboBoxError3.SelectedIndex = app
                app = If(INI_LEGGI(path_file, sezMain, KeyOutSafety, "") And 8, 1, 0)
                ComboBoxError4.SelectedIndex = app
                app = If(INI_LEGGI(path_file, sezMain, KeyOutSafety, "") And 16, 1, 0)
                ComboBoxError5.SelectedIndex = app

                ' mi sposto allo stato 11
                stato = 11

                ' nascondo il tabulator che non serve
                Me.nuovaTab()

                'abilito il pulsante indietro
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False

            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFile, ex)
        End Try
    End Sub

#End Region

End Class
