Imports Controlli_Dratefen.Controlli
Imports EasyZDOUT
Imports R = EasyZDOUT.My.Resources.Resources

''' <summary>One test a job of the wizard, driven through its own buttons, menus and timers.</summary>
Public Class JobTests
    Inherits WizardTest

    ''' <summary>
    ''' The wizard opens on its first page, disconnected, with Back disabled because there is no
    ''' earlier page.
    ''' </summary>
    <Fact>
    Public Sub Start_ShowsFirstPageNotConnectedAndVersion()
        Assert.Same(f.TabPage0, Page)
        Assert.Equal(R.StNonConnesso, f.txtStato.Text)
        ' The version label must read "VER" and then major.minor digits, for example "VER 1.4".
        Assert.Matches("^VER \d+\.\d+$", f.Label_versione.Text)
        Assert.False(f.btnIndietro.Enabled)
    End Sub

    ''' <summary>
    ''' Page always reads TabControl1.TabPages(0), so the page shown is the one the wizard has moved
    ''' to the front. The route here is 0→1→2, Back to 1, then 2→4 by manual search. Back from 4
    ''' returns to 2, offline goes to 9, modify configuration goes to 10, Back returns to 9, and
    ''' Home goes to page 1, not 0.
    ''' </summary>
    <Fact>
    Public Sub Navigation_NextBackHomeAndConfigurationMenu()
        f.btnAvanti.PerformClick()
        Assert.Same(f.TabPage1, Page)
        f.btnAvanti.PerformClick()
        Assert.Same(f.TabPage2, Page)
        f.btnIndietro.PerformClick()
        Assert.Same(f.TabPage1, Page)
        f.btnAvanti.PerformClick()
        Press(f.btnRicercaMan)
        Assert.Same(f.TabPage4, Page)
        f.btnIndietro.PerformClick()
        Assert.Same(f.TabPage2, Page)
        Press(f.btnOffline)
        Press(f.btnModCfg)
        Assert.Same(f.TabPage10, Page)
        f.btnIndietro.PerformClick()
        Assert.Same(f.TabPage9, Page)
        f.ButtonHome.PerformClick()
        Assert.Same(f.TabPage1, Page)
    End Sub

    ''' <summary>
    ''' The module answers only at address 3, so finding it proves that the automatic search scans
    ''' addresses beyond the default 1.
    ''' </summary>
    <Fact>
    Public Sub AutomaticSearch_FindsModuleAtAnotherAddress()
        StartModule(addr:=3)
        NextPage(2)
        Dim shown = Answer(Sub()
                               ' Page 3 is the search progress page. The search runs on the
                               ' program's timers, so WaitFor pumps events until the connected
                               ' menu (page 9) appears.
                               Press(f.btnRicercaAut)
                               Assert.Same(f.TabPage3, Page)
                               Assert.True(WaitFor(Function() Page Is f.TabPage9))
                           End Sub)
        ' The single message names the port, the found address and the serial settings the search
        ' settled on.
        Assert.Equal(R.ConnessoaZ_D_OUT & " : " & Port & " Addr : 3 Baud : 38400 Parity : None", shown.Single())
        Assert.Equal(3D, f.numModbusAddr.Value)
        ' The status text appends the firmware number, which is StartModule's default fw of 1800.
        Assert.Equal(R.StConnesso & "1800", f.txtStato.Text)
    End Sub

    ''' <summary>
    ''' A wrong address (2 against a module at 1) yields only the not-connected message and leaves
    ''' the wizard on the manual page. Correcting the address and pressing Next again connects.
    ''' </summary>
    <Fact>
    Public Sub ManualConnection_ConnectsOrReportsNotConnected()
        StartModule(addr:=1)
        Dim shown = ConnectManually(addr:=2)
        Assert.Equal(R.NonConnessoaZ_D_OUT, shown.Single())
        Assert.Same(f.TabPage4, Page)
        f.numModbusAddr.Value = 1
        shown = Answer(AddressOf f.btnAvanti.PerformClick)
        Assert.StartsWith(R.ConnessoaZ_D_OUT & " : " & Port, shown.Single())
        Assert.Same(f.TabPage9, Page)
    End Sub

    ''' <summary>
    ''' Going offline lands on the configuration menu with the two buttons that need a module
    ''' disabled. A module is started only afterwards, so sending must find it by itself.
    ''' </summary>
    <Fact>
    Public Sub Offline_DisablesModuleButtonsAndSendSearchesFactorySettings()
        GoOffline()
        Assert.Same(f.TabPage9, Page)
        Assert.False(f.btnTestCfg.Enabled)
        Assert.False(f.btnLoadStrum.Enabled)
        StartModule(addr:=1)
        Answer(Sub() Press(f.btnNuovaCfg))
        ' Error mode stays at index 0, so this Next skips the safety page and reaches page 7,
        ' where the Modbus address is set.
        NextPage()
        f.numMBaddr.Value = 9
        f.btnAvanti.PerformClick()
        ' Sending while offline first connects with the module's factory serial settings (38400
        ' baud, address 1), hence two messages: connected, then sent.
        Dim shown = Answer(Sub() Press(f.Btn_InviaCfg))
        Assert.Equal(2, shown.Count)
        Assert.StartsWith(R.ConnessoaZ_D_OUT & " : " & Port & " Addr : 1 Baud : 38400", shown(0))
        Assert.Equal(R.SendOk, shown(1))
        ' Register 5 packs baud index times 256 plus address: 6 × 256 + 9 = 1545.
        Assert.Equal(6 * 256 + 9, ModuleRegisters(5, 1).Single())
    End Sub

    ''' <summary>
    ''' The defaults here are error mode 0, the safety group disabled and baud index 6. With error
    ''' mode 0, Next skips page 6 and goes to page 7. Switching to error mode 1 enables the group
    ''' and makes page 6 part of the route, so two more Nexts reach page 8.
    ''' </summary>
    <Fact>
    Public Sub NewConfiguration_LoadsDefaultsAndSkipsSafetyPageWithoutErrorMode()
        GoOffline()
        Assert.Empty(Answer(Sub() Press(f.btnNuovaCfg)))
        Assert.Same(f.TabPage5, Page)
        Assert.Equal(0, f.ComboBoxErrorMode.SelectedIndex)
        Assert.False(f.GroupBoxValoriSicurezza.Enabled)
        Assert.Equal(6, f.cmbMBbaud.SelectedIndex)
        f.btnAvanti.PerformClick()
        Assert.Same(f.TabPage7, Page)
        f.btnIndietro.PerformClick()
        f.ComboBoxErrorMode.SelectedIndex = 1
        Assert.True(f.GroupBoxValoriSicurezza.Enabled)
        f.btnAvanti.PerformClick()
        Assert.Same(f.TabPage6, Page)
        NextPage(2)
        Assert.Same(f.TabPage8, Page)
    End Sub

    ''' <summary>
    ''' ModuleRegisters(2, 4) reads registers 2 to 5. Setting only ComboBoxError2 yields safety
    ''' value 2, a single bit for output 2. The trackbar value 25 is stored unchanged, and address
    ''' 17 gives 6 × 256 + 17 = 1553.
    ''' </summary>
    <Fact>
    Public Sub SendConfiguration_WritesModuleRegisters()
        StartModule()
        ConnectManually()
        Answer(Sub() Press(f.btnNuovaCfg))
        f.ComboBoxErrorMode.SelectedIndex = 1
        f.ComboBoxError2.SelectedIndex = 1
        f.btnAvanti.PerformClick()
        f.TrackBarSafeTimer.Value = 25
        f.btnAvanti.PerformClick()
        f.cmbMBparity.SelectedIndex = 1
        f.numMBaddr.Value = 17
        f.btnAvanti.PerformClick()
        Assert.Equal(R.SendOk, Answer(Sub() Press(f.Btn_InviaCfg)).Single())
        ' Safety bits, safe time, flag word (even parity, error mode), baud index and address.
        Assert.Equal({2, 25, 8 + 128, 6 * 256 + 17}, ModuleRegisters(2, 4))
    End Sub

    ''' <summary>
    ''' The file dialog is answered with the path, so no message appears. Each combo is saved as its
    ''' text, a comma, and its index.
    ''' </summary>
    <Fact>
    Public Sub SaveConfiguration_WritesZdoutFile()
        GoOffline()
        Answer(Sub() Press(f.btnNuovaCfg))
        f.ComboBoxTipoUscite.SelectedIndex = 1
        NextPage(2)
        Dim file As String = IO.Path.Combine(Tmp, "saved.zdout")
        Assert.Empty(Answer(Sub() Press(f.btnSaveCfgFile), file))
        Assert.Equal("NC,1", INI_LEGGI(file, "CONFIGURATION", "NONC", ""))
        Assert.Equal("38400 baud,6", INI_LEGGI(file, "CONFIGURATION", "MODBUS BAUD", ""))
        Assert.Equal("1", INI_LEGGI(file, "CONFIGURATION", "MODBUS ADDR", ""))
    End Sub

    ''' <summary>
    ''' Each combo is restored from the index after the comma. For example, "9600 baud,3" selects
    ''' baud index 3 and "Odd,2" selects parity 2. A file without the section shows ErrLoadFile and
    ''' stays on page 10.
    ''' </summary>
    <Fact>
    Public Sub LoadConfiguration_FillsTheFormOrReportsABadFile()
        Dim good As String = IO.Path.Combine(Tmp, "good.zdout")
        IO.File.WriteAllLines(good, {"[CONFIGURATION]", "MODBUS FROM=Software,1", "MODBUS BAUD=9600 baud,3", "MODBUS PARITY=Odd,2", "MODBUS ADDR=42",
                                     "MODBUS DELAY=200 ms,1", "NONC=NC,1", "OUTPUTS ERROR MODE=Safety values,1", "SAFE TIME=300", "OUTPUTS SAFETY VALUES=5"})
        Dim bad As String = IO.Path.Combine(Tmp, "bad.zdout")
        IO.File.WriteAllText(bad, "not a configuration")
        GoOffline()
        Press(f.btnModCfg)
        Assert.Equal(R.ErrLoadFile, Answer(Sub() Press(f.btnLoadFile), bad).First())
        Assert.Same(f.TabPage10, Page)
        Assert.Empty(Answer(Sub() Press(f.btnLoadFile), good))
        Assert.Same(f.TabPage11, Page)
        Assert.Equal({3, 2, 1, 1, 1}, {f.cmbMBbaud.SelectedIndex, f.cmbMBparity.SelectedIndex, f.ComboBoxDelay.SelectedIndex, f.ComboBoxTipoUscite.SelectedIndex, f.ComboBoxErrorMode.SelectedIndex})
        ' OUTPUTS SAFETY VALUES=5 is bits 0 and 2, so outputs 1 and 3 are set even with NC
        ' selected. The file thus keeps the combos' own bits.
        Assert.Equal({1, 0, 1, 0, 0}, {f.ComboBoxError1.SelectedIndex, f.ComboBoxError2.SelectedIndex, f.ComboBoxError3.SelectedIndex, f.ComboBoxError4.SelectedIndex, f.ComboBoxError5.SelectedIndex})
        Assert.Equal(42D, f.numMBaddr.Value)
        Assert.Equal(300, f.TrackBarSafeTimer.Value)
    End Sub

    ''' <summary>
    ''' The module is started with dip 5, and a successful read moves to the summary page 11.
    ''' </summary>
    <Fact>
    Public Sub ReadConfiguration_FromModuleFillsTheForm()
        StartModule(dip:=5)
        ConnectManually()
        Press(f.btnModCfg)
        Assert.Equal(R.ReadOk, Answer(Sub() Press(f.btnLoadStrum)).Single())
        Assert.Same(f.TabPage11, Page)
        ' The stand-in's factory words: DIP switches set, 38400 baud, address 1, safe time 1 s.
        Assert.Equal(0, f.cmbMBon.SelectedIndex)
        Assert.Equal(6, f.cmbMBbaud.SelectedIndex)
        Assert.Equal(1D, f.numMBaddr.Value)
        Assert.Equal(10, f.TrackBarSafeTimer.Value)
    End Sub

    ''' <summary>
    ''' Changing after a read goes back to page 5 without resetting the values read. Because error
    ''' mode is 0, Next again skips page 6.
    ''' </summary>
    <Fact>
    Public Sub ChangeConfiguration_ReturnsToFirstConfigurationPageKeepingValues()
        StartModule()
        ConnectManually()
        Press(f.btnModCfg)
        Answer(Sub() Press(f.btnLoadStrum))
        Press(f.btnChangeCfg)
        Assert.Same(f.TabPage5, Page)
        Assert.Equal(6, f.cmbMBbaud.SelectedIndex)
        f.btnAvanti.PerformClick()
        Assert.Same(f.TabPage7, Page)
    End Sub

    ''' <summary>
    ''' Cloning writes the loaded configuration with the address from numAddrSendMult, so register 5
    ''' becomes 6 × 256 + 7 = 1543.
    ''' </summary>
    <Fact>
    Public Sub CopyToSeveralModules_SendsWithChosenAddress()
        StartModule()
        ConnectManually()
        Press(f.btnModCfg)
        Answer(Sub() Press(f.btnLoadStrum))
        Press(f.btnSendMultipleStrum)
        Assert.Same(f.TabPage12, Page)
        f.numAddrSendMult.Value = 7
        Assert.Equal(R.SendOk, Answer(Sub() Press(f.btn_sendClone)).Single())
        Assert.Equal(6 * 256 + 7, ModuleRegisters(5, 1).Single())
        Assert.Equal(1, f.cmbMBon.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The test page polls the module on a timer; once LED 5 has an image, polling has run at least
    ''' once.
    ''' </summary>
    <Fact>
    Public Sub TestOutputs_ShowsAndTogglesOutputs()
        Dim zdout As Process = StartModule()
        ConnectManually()
        Press(f.btnTestCfg)
        Assert.Same(f.TabPage13, Page)
        Assert.True(WaitFor(Function() f.Led_out5.BackgroundImage IsNot Nothing))
        Assert.False(Lit(f.Led_out3))
        Press(f.Button_output3)
        Assert.True(Lit(f.Led_out3))
        Press(f.Button1)
        ' Register 1 holds one bit per output. After output 3 and Button1 it reads 5 (bits 0 and
        ' 2), and toggling output 3 off leaves 1.
        Assert.Equal(5, ModuleRegisters(1, 1).Single())
        Press(f.Button_output3)
        Assert.Equal(1, ModuleRegisters(1, 1).Single())
        Assert.True(WaitFor(Function() Lit(f.Led_out1) AndAlso Not Lit(f.Led_out3)))
        ' A toggle the module no longer answers restarts polling, which reports the lost module.
        StopModule(zdout)
        Dim shown = Answer(Sub()
                               Press(f.Button_output2)
                               Assert.True(WaitFor(Function() Page Is f.TabPage2))
                           End Sub)
        Assert.Equal(R.CambioParModbus, shown.Single())
    End Sub

    ''' <summary>
    ''' The language dialog is answered with "Italiano". The choice is stored as "it" and takes
    ''' effect only in a wizard created afterwards.
    ''' </summary>
    <Fact>
    Public Sub Language_ChosenLanguageIsUsedAtNextStart()
        Dim shown = Answer(AddressOf f.LinguaToolStripMenuItem1.PerformClick, "Italiano")
        Assert.Equal(R.avvertimentoRestart, shown.Single())
        Assert.Equal("it", INI_LEGGI(Ini, "GENERAL", "LANGUAGE", ""))
        Try
            Dim again As Procedura_guidata = NewWizard()
            Assert.Equal("Non connesso", again.txtStato.Text)
            Assert.Equal("Avanti >", again.btnAvanti.Text)
            again.Dispose()
        Finally
            ' Both thread cultures are reset so that later tests, which run one at a time, compare
            ' against the invariant-culture resource texts.
            Threading.Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.InvariantCulture
            Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        End Try
    End Sub

    <Fact>
    Public Sub WorkingDirectory_ChosenFolderIsStored()
        ' The folder dialog is answered with Tmp, and that path is then stored under WORKING DIR.
        Answer(AddressOf f.ToolStripMenuItem1.PerformClick, Tmp)
        Assert.Equal(Tmp, INI_LEGGI(Ini, "GENERAL", "WORKING DIR", ""))
    End Sub

    <Fact>
    Public Sub Help_OpensWithoutMessage()
        ' A help entry is written first so that the help has content. The test then asserts that
        ' neither the button nor the menu shows a message.
        INI_SCRIVI(Ini, "HELP-en", "0", "welcome")
        Assert.Empty(Answer(Sub()
                                f.btnHelp.PerformClick()
                                f.HelpToolStripMenuItem1.PerformClick()
                            End Sub))
    End Sub

    ''' <summary>
    ''' The INI points the update check at a local XML file. Version v999 is reported as newer and
    ''' v000 as current, and once the file is deleted the check reports its Aggiornamento message
    ''' first.
    ''' </summary>
    <Fact>
    Public Sub CheckForUpdate_OffersNewerVersionOrSaysUpToDate()
        Dim xml As String = IO.Path.Combine(Tmp, "update.xml")
        INI_SCRIVI(Ini, "GENERAL", "UPDATE", xml)
        INI_SCRIVI(Ini, "GENERAL", "UPDATE-NAME", "zdout")
        IO.File.WriteAllText(xml, "<zdout><version>v999</version><url>ftp://localhost/</url></zdout>")
        Assert.Equal(R.nuovaVersione, Answer(AddressOf f.ControllaAggiornamentoToolStripMenuItem1.PerformClick).Single())
        IO.File.WriteAllText(xml, "<zdout><version>v000</version><url>ftp://localhost/</url></zdout>")
        Assert.Equal(R.versioneAggiornata, Answer(AddressOf f.ControllaAggiornamentoToolStripMenuItem1.PerformClick).Single())
        IO.File.Delete(xml)
        Assert.Equal(R.Aggiornamento, Answer(AddressOf f.ControllaAggiornamentoToolStripMenuItem1.PerformClick).First())
    End Sub

    <Fact>
    Public Sub Exit_AsksConfirmationAndCancelKeepsWindow()
        ' The exit confirmation is answered with Cancel, so the window stays visible. Answering OK
        ' closes it.
        Assert.Equal(R.FinePrg, Answer(AddressOf f.ExitToolStripMenuItem.PerformClick, DialogResult.Cancel).Single())
        Assert.True(f.Visible)
        Answer(AddressOf f.ExitToolStripMenuItem.PerformClick, DialogResult.OK)
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub EasySetupInit_KeepsOnlyFileMenu()
        f.EasySetupInit()
        Assert.Same(f.FileToolStripMenuItem1, f.MenuStrip1.Items.Cast(Of ToolStripItem)().Single())
    End Sub

End Class
