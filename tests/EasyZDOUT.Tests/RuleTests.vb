Imports Controlli_Dratefen.Controlli
Imports EasyZDOUT
Imports R = EasyZDOUT.My.Resources.Resources

''' <summary>The rules and error paths the jobs rest on.</summary>
Public Class RuleTests
    Inherits WizardTest

    ''' <summary>
    ''' These are every combo index plus the address and safe time, as one comparable array. The
    ''' Decimal address converts to Integer.
    ''' </summary>
    Private Function Indices() As Integer()
        Return {f.ComboBoxTipoUscite.SelectedIndex, f.ComboBoxErrorMode.SelectedIndex, f.ComboBoxDelay.SelectedIndex, f.cmbMBparity.SelectedIndex, f.cmbMBbaud.SelectedIndex,
                f.ComboBoxError1.SelectedIndex, f.ComboBoxError2.SelectedIndex, f.ComboBoxError3.SelectedIndex, f.ComboBoxError4.SelectedIndex, f.ComboBoxError5.SelectedIndex, f.numMBaddr.Value, f.TrackBarSafeTimer.Value}
    End Function

    ''' <summary>
    ''' Each value differs from the new-configuration defaults, so a reset followed by a matching
    ''' reload proves that the values were really restored.
    ''' </summary>
    Private Sub SetNonDefaults(tipo As Integer)
        f.ComboBoxTipoUscite.SelectedIndex = tipo
        f.ComboBoxErrorMode.SelectedIndex = 1
        f.ComboBoxError1.SelectedIndex = 1
        f.ComboBoxError3.SelectedIndex = 1
        f.TrackBarSafeTimer.Value = 77
        f.cmbMBparity.SelectedIndex = 2
        f.ComboBoxDelay.SelectedIndex = 1
        f.cmbMBbaud.SelectedIndex = 8
        f.numMBaddr.Value = 17
    End Sub

    ''' <summary>
    ''' The two rows differ only in output type, and the flag word then differs by exactly 1. With
    ''' errors on outputs 1 and 3, NO sends 5 and NC sends 26, which is 5 with all five bits
    ''' inverted (31 − 5). Baud 8 and address 17 pack into 8 × 256 + 17.
    ''' </summary>
    <Theory>
    <InlineData(0, 5, 0 + 4 + 8 + 16 + 128)>
    <InlineData(1, 2 + 8 + 16, 1 + 4 + 8 + 16 + 128)>
    Public Sub SendThenRead_PacksAndUnpacksRegisters(tipo As Integer, safety As Integer, flags As Integer)
        StartModule()
        ConnectManually()
        Answer(Sub() Press(f.btnNuovaCfg))
        SetNonDefaults(tipo)
        Dim sent = Indices()
        ' Error mode 1 includes the safety page, so three Nexts go 5→6→7→8.
        NextPage(3)
        Assert.Equal(R.SendOk, Answer(Sub() Press(f.Btn_InviaCfg)).Single())
        Assert.Equal({safety, 77, flags, 8 * 256 + 17}, ModuleRegisters(2, 4))
        f.btnAvanti.PerformClick()
        Answer(Sub() Press(f.btnNuovaCfg))
        Assert.NotEqual(sent, Indices())
        ' After the reset, error mode is 0 again, so three Nexts go 5→7→8→9, back to the menu.
        NextPage(3)
        Assert.Same(f.TabPage9, Page)
        Press(f.btnModCfg)
        Assert.Equal(R.ReadOk, Answer(Sub() Press(f.btnLoadStrum)).Single())
        Assert.Equal(sent, Indices())
    End Sub

    <Fact>
    Public Sub SaveThenLoad_RestoresEveryCombo()
        GoOffline()
        Answer(Sub() Press(f.btnNuovaCfg))
        SetNonDefaults(1)
        Dim saved = Indices()
        NextPage(3)
        Dim file As String = IO.Path.Combine(Tmp, "roundtrip.zdout")
        Answer(Sub() Press(f.btnSaveCfgFile), file)
        f.btnAvanti.PerformClick()
        Answer(Sub() Press(f.btnNuovaCfg))
        Assert.NotEqual(saved, Indices())
        NextPage(3)
        Press(f.btnModCfg)
        Assert.Empty(Answer(Sub() Press(f.btnLoadFile), file))
        Assert.Equal(saved, Indices())
    End Sub

    ''' <summary>
    ''' A module reporting firmware 1749 is refused by both searches. The status stays not
    ''' connected, and the automatic search ends back on page 2.
    ''' </summary>
    <Fact>
    Public Sub FirmwareBelow1750_IsRefusedByManualAndAutomaticSearch()
        StartModule(fw:=1749)
        Assert.Equal(R.FwError, ConnectManually().Single())
        Assert.Same(f.TabPage4, Page)
        Assert.Equal(R.StNonConnesso, f.txtStato.Text)
        f.btnIndietro.PerformClick()
        Dim shown = Answer(Sub()
                               Press(f.btnRicercaAut)
                               Assert.True(WaitFor(Function() Page Is f.TabPage2))
                           End Sub)
        Assert.Equal(R.FwError, shown.Single())
    End Sub

    ''' <summary>
    ''' The progress bar moving past 2 shows the scan has started before Stop is pressed. The
    ''' second, uninterrupted scan can take up to 120 seconds before reporting not found.
    ''' </summary>
    <Fact>
    Public Sub AutomaticSearch_WithoutModuleStopsOrEndsNotFound()
        NextPage(2)
        Press(f.btnRicercaAut)
        Assert.True(WaitFor(Function() f.pBarRicercaAut.Value > 2))
        Press(f.btnStopRicAut)
        Assert.Same(f.TabPage2, Page)
        Dim shown = Answer(Sub()
                               Press(f.btnRicercaAut)
                               Assert.True(WaitFor(Function() Page Is f.TabPage2, 120))
                           End Sub)
        Assert.Equal(R.NonTrovatoZ_D_OUT, shown.Single())
        Assert.Equal(R.StNonConnesso, f.txtStato.Text)
    End Sub

    <Fact>
    Public Sub ModuleGone_ReadSendAndTestReportIt()
        Dim m = StartModule()
        ConnectManually()
        Answer(Sub() Press(f.btnNuovaCfg))
        NextPage(2)
        StopModule(m)
        ' With the module stopped, sending shows SendErr first. Next then moves from page 8 to the
        ' menu.
        Assert.Equal(R.SendErr, Answer(Sub() Press(f.Btn_InviaCfg)).First())
        f.btnAvanti.PerformClick()
        Press(f.btnModCfg)
        ' A failed read leaves the menu for the connection page 2.
        Assert.Equal(R.ReadErr, Answer(Sub() Press(f.btnLoadStrum)).First())
        Assert.Same(f.TabPage2, Page)
        m = StartModule()
        ' Pressing manual search from page 2 reconnects to the restarted module.
        Press(f.btnRicercaMan)
        f.cmbModbusCom.SelectedItem = Port
        Answer(AddressOf f.btnAvanti.PerformClick)
        Press(f.btnTestCfg)
        Assert.True(WaitFor(Function() f.Led_out1.BackgroundImage IsNot Nothing))
        StopModule(m)
        ' No button is pressed here; the test page's own polling detects the lost module and
        ' returns to page 2.
        Dim shown = Answer(Sub() Assert.True(WaitFor(Function() Page Is f.TabPage2)))
        Assert.Equal(R.CambioParModbus, shown.Single())
    End Sub

End Class
