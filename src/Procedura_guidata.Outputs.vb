' Part of a step-by-step setup form that talks to a module over Modbus RTU through mRtu on the
' serial port mCom. Each output button stops the Timer4 polling and reads holding register 1. It
' flips one bit, writes the register back, redraws that output's LED, then restarts polling.
' check_fw_rel opens the port with the given settings, reads the firmware value from register 8
' into fw, and closes the port again. The stato helpers enable or hide controls from the current
' combo and track bar values. btn_sendClone and ButtonTornaMenuCfg move the wizard between stages
' through stato and nuovaTab.
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Led_out1 As System.Windows.Forms.PictureBox
    Friend WithEvents Led_out2 As System.Windows.Forms.PictureBox
    Friend WithEvents Led_out5 As System.Windows.Forms.PictureBox
    Friend WithEvents Led_out4 As System.Windows.Forms.PictureBox
    Friend WithEvents gboxModbus As DratefenGroupBox
    Friend WithEvents ComboBoxErrorMode As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxValoriSicurezza As DratefenGroupBox
    Friend WithEvents GroupBoxTraffico As DratefenGroupBox
    Friend WithEvents TrackBarSafeTimer As System.Windows.Forms.TrackBar
    Friend WithEvents TextBoxTimeout As System.Windows.Forms.TextBox

#Region "MODBUS"

    ''' <summary>
    ''' When nonzero, every output button draws the LED as the inverse of the bit it writes: a set
    ''' bit shows led_spento and a cleared bit shows led_acceso.
    ''' </summary>
    Dim inversione_uscite As Integer
    ''' <summary>
    ''' Holds the value last read from holding register 8 by check_fw_rel. It stays unchanged when
    ''' that read does not return exactly one value or throws.
    ''' </summary>
    Dim fw As Integer

    ''' <summary>
    ''' Only SelectedIndex 1 of cmbMBon shows the dip switch picture and hides the baud and address
    ''' labels; any other index does the reverse. Both branches assign the same image.
    ''' </summary>
    Private Sub Stato_8()
        If (cmbMBon.SelectedIndex = 1) Then
            Me.Picture1_Dip.BackgroundImage = My.Resources.dip_switch_10_0000000000_new
            Me.Picture1_Dip.Visible = True
            Me.Label_baud_sw.Visible = False
            Me.Label_addr_sw.Visible = False
        Else
            Me.Picture1_Dip.BackgroundImage = My.Resources.dip_switch_10_0000000000_new
            Me.Picture1_Dip.Visible = False
            Me.Label_baud_sw.Visible = True
            Me.Label_addr_sw.Visible = True
        End If
    End Sub

    Private Sub btn_sendClone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_sendClone.Click
        ' When offline and ricercaOffline fails, the user is asked to set the Modbus address and
        ' nothing is sent.
        If (offline = True) Then
            If ricercaOffline() = False Then
                visualizzaMsg(My.Resources.impostaAddrModbus1)
                Return
            End If
        End If
        ' cmbMBon is forced to index 1 and the address is taken from numAddrSendMult, so these
        ' settings are in place when sendModbus runs.
        Me.cmbMBon.SelectedIndex = 1
        Me.numMBaddr.Value = Me.numAddrSendMult.Value
        Me.pBarMult.Value = 0
        Me.pBarMult.Visible = True
        'esegui copia modbus
        Dim esito As Boolean = sendModbus(Me.pBarMult, True)
        ' The progress bar is reset and hidden whatever the outcome.
        Me.pBarMult.Value = 0
        Me.pBarMult.Visible = False
        ' On failure the wizard goes back to stage 2 with no parity and the default baud, then
        ' scans again. Timer2_action runs once straight away, so the first scan does not wait for
        ' a timer tick.
        If esito = False Then
            stato = 2 'torna allo stato 2
            Me.txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            Me.btnIndietro.Enabled = True
            Me.btnAvanti.Enabled = True
            Me.cmbModbusParity.SelectedIndex = 0    'none
            Me.cmbModbusBaud.SelectedIndex = defaultBaudRateIndex   'baud predefinito
            Timer2_action()
            Me.Timer2.Start()   'scan comunications
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Polling stops so Timer4 cannot send its own request between this read and write. It
        ' restarts after the write, or at once when the module does not answer the read, so that
        ' its next tick reports the lost module.
        Timer4.Stop()

        ' Register 1 carries one bit per output. An empty array means the module did not answer.
        Dim v As Integer() = mRtu.Read_Holding_Registers(1, 1)
        If v.Length = 0 Then
            Timer4.Start()
            Return
        End If
        ' Read-modify-write toggles bit 0 only and keeps every other bit. Example: v(0)=5 gives 5
        ' And 1 = 1, so v(0) becomes 4 and Led_out1 shows led_spento, or led_acceso when
        ' inversione_uscite is nonzero.
        If (v(0) And 1) <> 0 Then
            v(0) = v(0) And &HFFFFFFFE
            If inversione_uscite <> 0 Then
                Led_out1.BackgroundImage = My.Resources.led_acceso
            Else
                Led_out1.BackgroundImage = My.Resources.led_spento
            End If
        Else
            v(0) = v(0) Or 1
            If inversione_uscite <> 0 Then
                Led_out1.BackgroundImage = My.Resources.led_spento
            Else
                Led_out1.BackgroundImage = My.Resources.led_acceso
            End If
        End If
        mRtu.Write_Single_Register(1, v(0))
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, applied to bit 1 (value 2) and Led_out2.
    ''' </summary>
    Private Sub Button_output2_Click(sender As Object, e As EventArgs) Handles Button_output2.Click
        Timer4.Stop()
        Dim v As Integer() = mRtu.Read_Holding_Registers(1, 1)
        If v.Length = 0 Then
            Timer4.Start()
            Return
        End If
        If (v(0) And 2) <> 0 Then
            v(0) = v(0) And &HFFFFFFFD
            If inversione_uscite <> 0 Then
                Led_out2.BackgroundImage = My.Resources.led_acceso
            Else
                Led_out2.BackgroundImage = My.Resources.led_spento
            End If
        Else
            v(0) = v(0) Or 2
            If inversione_uscite <> 0 Then
                Led_out2.BackgroundImage = My.Resources.led_spento
            Else
                Led_out2.BackgroundImage = My.Resources.led_acceso
            End If
        End If
        mRtu.Write_Single_Register(1, v(0))
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, applied to bit 2 (value 4) and Led_out3.
    ''' </summary>
    Private Sub Button_output3_Click(sender As Object, e As EventArgs) Handles Button_output3.Click
        Timer4.Stop()
        Dim v As Integer() = mRtu.Read_Holding_Registers(1, 1)
        If v.Length = 0 Then
            Timer4.Start()
            Return
        End If
        If (v(0) And 4) <> 0 Then
            v(0) = v(0) And &HFFFFFFFB
            If inversione_uscite <> 0 Then
                Led_out3.BackgroundImage = My.Resources.led_acceso
            Else
                Led_out3.BackgroundImage = My.Resources.led_spento
            End If
        Else
            v(0) = v(0) Or 4
            If inversione_uscite <> 0 Then
                Led_out3.BackgroundImage = My.Resources.led_spento
            Else
                Led_out3.BackgroundImage = My.Resources.led_acceso
            End If
        End If
        mRtu.Write_Single_Register(1, v(0))
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, applied to bit 3 (value 8) and Led_out4.
    ''' </summary>
    Private Sub Button_output4_Click(sender As Object, e As EventArgs) Handles Button_output4.Click
        Timer4.Stop()
        Dim v As Integer() = mRtu.Read_Holding_Registers(1, 1)
        If v.Length = 0 Then
            Timer4.Start()
            Return
        End If
        If (v(0) And 8) <> 0 Then
            v(0) = v(0) And &HFFFFFFF7
            If inversione_uscite <> 0 Then
                Led_out4.BackgroundImage = My.Resources.led_acceso
            Else
                Led_out4.BackgroundImage = My.Resources.led_spento
            End If
        Else
            v(0) = v(0) Or 8
            If inversione_uscite <> 0 Then
                Led_out4.BackgroundImage = My.Resources.led_spento
            Else
                Led_out4.BackgroundImage = My.Resources.led_acceso
            End If
        End If
        mRtu.Write_Single_Register(1, v(0))
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, applied to bit 4 (&amp;H10) and Led_out5. Example:
    ''' v(0)=&amp;H13 has that bit set, so it is written back as 3.
    ''' </summary>
    Private Sub Button_output5_Click(sender As Object, e As EventArgs) Handles Button_output5.Click
        Timer4.Stop()
        Dim v As Integer() = mRtu.Read_Holding_Registers(1, 1)
        If v.Length = 0 Then
            Timer4.Start()
            Return
        End If
        If (v(0) And &H10) <> 0 Then
            v(0) = v(0) And &HFFFFFFEF
            If inversione_uscite <> 0 Then
                Led_out5.BackgroundImage = My.Resources.led_acceso
            Else
                Led_out5.BackgroundImage = My.Resources.led_spento
            End If
        Else
            v(0) = v(0) Or &H10
            If inversione_uscite <> 0 Then
                Led_out5.BackgroundImage = My.Resources.led_spento
            Else
                Led_out5.BackgroundImage = My.Resources.led_acceso
            End If
        End If
        mRtu.Write_Single_Register(1, v(0))
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Returns True only when register 8 at addr returns a single value of at least 1750. The port
    ''' is closed on every return path, including after an exception, so the caller always gets it
    ''' back closed.
    ''' </summary>
    Private Function check_fw_rel(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean
        Try
            Dim v As Integer()
            Dim par As System.IO.Ports.Parity
            ' An open port is closed first so Serial_Open can reopen it with the requested
            ' settings.
            If Me.mCom.Serial_isOpen = True Then
                Me.mCom.Serial_Close()
            End If
            ' p equal to 0 means no parity, 1 means even, and any other value falls through to
            ' odd.
            If p = 0 Then
                par = IO.Ports.Parity.None
            ElseIf p = 1 Then
                par = IO.Ports.Parity.Even
            Else
                par = IO.Ports.Parity.Odd
            End If
            Me.mCom.Serial_Open(com, baud, par, 8, IO.Ports.StopBits.One, 100, IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(Me.mCom)
            ' Retries, timeout and address are set on mRtu on every call, so they replace whatever
            ' an earlier connection left there.
            mRtu.nRetry = 3
            mRtu.Timeout = 800
            mRtu.Address = addr
            v = mRtu.Read_Holding_Registers(8, 1)
            If v.Length = 1 Then
                fw = v(0)
                ' Example: a reading of 1749 returns False and 1750 returns True. In both cases fw
                ' keeps the reading.
                If v(0) < 1750 Then
                    Me.mCom.Serial_Close()
                    Return False
                Else
                    Me.mCom.Serial_Close()
                    Return True
                End If
            Else
                Me.mCom.Serial_Close()
                Return False
            End If

        Catch ex As Exception
            If Me.mCom.Serial_isOpen = True Then
                Me.mCom.Serial_Close()
            End If
            Return False
        End Try
    End Function

#End Region

#Region "MENU"

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub LinguaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LinguaToolStripMenuItem1.Click
        cambiaLingua(True)
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem1.Click
        showHelp()
    End Sub

    Private Sub ControllaAggiornamentoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ControllaAggiornamentoToolStripMenuItem1.Click
        checkVersione()
    End Sub

#End Region

#Region "SICUREZZA"

    Private Sub stato5()
        ' Index 0 of ComboBoxErrorMode disables both the safety values and the traffic group
        ' boxes; any other index enables them.
        If Me.ComboBoxErrorMode.SelectedIndex = 0 Then
            Me.GroupBoxValoriSicurezza.Enabled = False
            Me.GroupBoxTraffico.Enabled = False
        Else
            Me.GroupBoxValoriSicurezza.Enabled = True
            Me.GroupBoxTraffico.Enabled = True
        End If
    End Sub

    Private Sub stato6()
        ' The / operator yields a Double, so a track bar value of 25 shows as 2.5, written with
        ' the current culture's decimal separator.
        Me.TextBoxTimeout.Text = Me.TrackBarSafeTimer.Value / 10
    End Sub

    Private Sub stato7()
        ' Index 0 of cmbMBon disables gboxModbus and any other index enables it.
        If Me.cmbMBon.SelectedIndex = 0 Then
            Me.gboxModbus.Enabled = False
        Else
            Me.gboxModbus.Enabled = True
        End If
    End Sub

    Private Sub ComboBoxErrorMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxErrorMode.SelectedIndexChanged
        stato5()
    End Sub

    Private Sub TrackBarSafeTimer_Scroll(sender As Object, e As EventArgs) Handles TrackBarSafeTimer.Scroll
        stato6()
    End Sub

    Private Sub ButtonTornaMenuCfg_Click(sender As Object, e As EventArgs) Handles ButtonTornaMenuCfg.Click
        ' Moves the wizard to stage 9 with only Back enabled, then calls nuovaTab for the new
        ' stage.
        stato = 9
        Me.btnAvanti.Enabled = False
        Me.btnIndietro.Enabled = True
        nuovaTab()

    End Sub

#End Region

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only when disposing is True; the base Dispose runs in either
        ' case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
