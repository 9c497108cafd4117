' Reads and writes a device configuration over serial Modbus RTU for a multi-step wizard form, and
' also fills the same controls from an INI definition file. The receive path reads holding
' registers, decodes their bit fields into combo boxes, a trackbar and an address box. The send
' path packs those controls back into four registers and writes them. Both paths share the serial
' wrapper mCom and the protocol object mRtu. They close any open port, reopen it from the chosen
' port, baud and parity, and close it again at the end or in their error handler. The integer
' stato selects the wizard step that nuovaTab shows and also serves as the help keyword key.
Imports Controlli_Dratefen.Controlli
Imports System.IO.Ports
Imports System.Threading

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    'Funzione di caricamento della struttura file.def
    Private Sub loadCfgDefFromFile()
        ' Every value comes from the CONFIGURATION section of default_ini with an empty default. A
        ' missing or non-numeric key makes a conversion throw, so loading stops at that key and
        ' controls filled earlier keep their new values.
        Try
            'Leggo tutte le sezioni e carico i parametri
            decodeCmb(cmbMBon, clsINI.INI_LEGGI(default_ini, sezMain, keyMBon, ""))
            decodeCmb(cmbMBbaud, clsINI.INI_LEGGI(default_ini, sezMain, keyMBbaud, ""))
            decodeCmb(cmbMBparity, clsINI.INI_LEGGI(default_ini, sezMain, keyMBparity, ""))
            ' The empty default becomes an implicit conversion from string, so a missing address
            ' key throws here and the remaining fields are not loaded.
            numMBaddr.Value = clsINI.INI_LEGGI(default_ini, sezMain, keyMBaddr, "")
            decodeCmb(ComboBoxDelay, clsINI.INI_LEGGI(default_ini, sezMain, keyMBdelay, ""))
            decodeCmb(ComboBoxTipoUscite, clsINI.INI_LEGGI(default_ini, sezMain, keyNoNc, ""))

            decodeCmb(ComboBoxErrorMode, clsINI.INI_LEGGI(default_ini, sezMain, KeyOutErrMode, ""))

            TrackBarSafeTimer.Value = clsINI.INI_LEGGI(default_ini, sezMain, KeySafeTime, "")
            Dim valore As Byte
            ' Bits 0 to 4 of OUTPUTS SAFETY VALUES map to ComboBoxError1 through ComboBoxError5,
            ' with index 1 for a set bit. For example, a value of 5 sets Error1 and Error3 to 1
            ' and the other three to 0. Unlike the Modbus paths, no NO/NC inversion is applied
            ' here.
            If (CLng(clsINI.INI_LEGGI(default_ini, sezMain, KeyOutSafety, "")) And 1) <> 0 Then
                valore = 1
            Else
                valore = 0
            End If
            ComboBoxError1.SelectedIndex = valore
            If (CLng(clsINI.INI_LEGGI(default_ini, sezMain, KeyOutSafety, "")) And 2) <> 0 Then
                valore = 1
            Else
                valore = 0
            End If
            ComboBoxError2.SelectedIndex = valore
            If (CLng(clsINI.INI_LEGGI(default_ini, sezMain, KeyOutSafety, "")) And 4) <> 0 Then
                valore = 1
            Else
                valore = 0
            End If
            ComboBoxError3.SelectedIndex = valore
            If (CLng(clsINI.INI_LEGGI(default_ini, sezMain, KeyOutSafety, "")) And 8) <> 0 Then
                valore = 1
            Else
                valore = 0
            End If
            ComboBoxError4.SelectedIndex = valore
            If (CLng(clsINI.INI_LEGGI(default_ini, sezMain, KeyOutSafety, "")) And 16) <> 0 Then
                valore = 1
            Else
                valore = 0
            End If
            ComboBoxError5.SelectedIndex = valore

        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFileDef, ex)
        End Try

    End Sub
    'Funzione per la scrittura dell'interfaccia e la ricezione delle configurazioni tramite modbus.
    Private Sub btnTestCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCfg.Click
        ' Step 13 is the live output monitor. Timer4 then polls the device periodically through
        ' Timer4_Tick.
        stato = 13
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        Timer4.Start()
    End Sub
    ''' <summary>
    ''' Returns True only when the multi-register write gets a non-empty reply and no exception
    ''' occurs. When sh is False, both the success and error messages are suppressed, so callers get
    ''' only the return value.
    ''' </summary>
    Public Function sendModbus(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean
        Try
            'Apro la comunicazione
            If (mCom.Serial_isOpen()) Then
                mCom.Serial_Close()
            End If
            Dim str As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            ' The baud item text is cut at its first space, for example "9600 bps" becomes "9600".
            ' An item with no space gives IndexOf = -1, Substring throws, and the Catch reports a
            ' send error.
            str = str.Substring(0, str.IndexOf(" "))
            Dim par As Parity
            ' Parity combo index 0 means None, 1 means Even, and any other index means Odd. The
            ' frame is always 8 data bits, one stop bit and no handshake, with a 300 ms value
            ' passed to the open call.
            If (cmbModbusParity.SelectedIndex = 0) Then
                par = Parity.None
            ElseIf (cmbModbusParity.SelectedIndex = 1) Then
                par = Parity.Even
            Else
                par = Parity.Odd
            End If

            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), str, par, 8, StopBits.One, 300, Handshake.None)

            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = numModbusAddr.Value
            mRtu.Timeout = 300

            Dim configurazione As Integer()
            Dim parita_reg As Byte


            ' parita_reg is the "parity enabled" flag that goes into bit 3 of the flags register.
            ' It is taken from the device parity being configured, not from the parity of the
            ' current link.
            If (cmbMBparity.SelectedIndex = 0) Then
                parita_reg = 0
            Else
                parita_reg = 1
            End If

            '' Serie di comandi modbus ''

            configurazione = New Integer(4) {}
            ' With NC outputs (TipoUscite index other than 0), each safety state is inverted
            ' before packing. A combo at index 0 then sets its bit. For example, NC with all five
            ' combos at 0 gives 1+2+4+8+16 = 31. receiveModbus applies the same inversion when
            ' decoding.
            If (ComboBoxTipoUscite.SelectedIndex <> 0) Then
                Dim error0, error1, error2, error3, error4 As Integer
                If (ComboBoxError1.SelectedIndex <> 0) Then
                    error0 = 0
                Else
                    error0 = 1
                End If

                If (ComboBoxError2.SelectedIndex <> 0) Then
                    error1 = 0
                Else
                    error1 = 1
                End If
                If (ComboBoxError3.SelectedIndex <> 0) Then
                    error2 = 0
                Else
                    error2 = 1
                End If
                If (ComboBoxError4.SelectedIndex <> 0) Then
                    error3 = 0
                Else
                    error3 = 1
                End If
                If (ComboBoxError5.SelectedIndex <> 0) Then
                    error4 = 0
                Else
                    error4 = 1
                End If
                configurazione(0) = (error0 + error1 * 2 + error2 * 4 + error3 * 8 + error4 * 16)
            Else
                ' With NO outputs, the combo indexes are packed directly as bits 0 to 4, for
                ' example Error1 = 1 and Error3 = 1 give 5.
                configurazione(0) = (ComboBoxError1.SelectedIndex + ComboBoxError2.SelectedIndex * 2 + ComboBoxError3.SelectedIndex * 4 + ComboBoxError4.SelectedIndex * 8 + ComboBoxError5.SelectedIndex * 16)
            End If
            ' The trackbar value goes to the second register unchanged, and receiveModbus writes
            ' it straight back into the trackbar.
            configurazione(1) = TrackBarSafeTimer.Value
            ' Flags register layout: bit 0 is the NO/NC type, bit 2 is the delay index, bit 3 is
            ' parity enabled, bit 4 is odd parity and bit 7 is the error mode. For example, NC
            ' with the second delay option and Even parity gives 1+4+8 = 13. With Odd parity the
            ' value is 1+4+8+16 = 29.
            configurazione(2) = (ComboBoxTipoUscite.SelectedIndex + ComboBoxDelay.SelectedIndex * 4 + parita_reg * 8) + (ComboBoxErrorMode.SelectedIndex * 128)
            If (cmbMBparity.SelectedIndex >= 1) Then
                ' Parity index 2 (Odd) adds 16 and index 1 (Even) adds 0, so bits 3 and 4 together
                ' encode the three parity choices that receiveModbus decodes.
                configurazione(2) += ((cmbMBparity.SelectedIndex - 1) * 16)
            End If
            ' The high byte holds the baud combo index and the low byte holds the device address.
            ' For example, baud index 6 with address 5 gives 6*256+5 = 1541. receiveModbus splits
            ' it back with And 65280 and And 255.
            configurazione(3) = (cmbMBbaud.SelectedIndex * 256) + numMBaddr.Value


            ' The four packed values are written starting at register 66. An empty reply array is
            ' treated as a failed write and goes through the same cleanup as an exception.
            If (mRtu.Write_Multiple_Register(66, 4, configurazione).Length = 0) Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 70
            ' After the configuration block succeeds, register 6 is written with 1. receiveModbus
            ' writes the same value before its own reads.
            mRtu.Write_Single_Register(6, 1)
            pBar1.Value = 100
            'Chiudo la comunicazione
            mCom.Serial_Close()
            If (sh) Then
                visualizzaMsg(My.Resources.SendOk)
            End If
            Return True
        Catch ex As Exception
            sendModbusError(ex, sh)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' This is the shared failure path for sendModbus. It closes the port if it is open and shows
    ''' the error only when sh allows messages. ex is Nothing when the failure was an empty reply
    ''' rather than an exception.
    ''' </summary>
    Private Sub sendModbusError(ByRef ex As Exception, ByVal sh As Boolean)
        If (mCom.Serial_isOpen()) Then
            mCom.Serial_Close()
        End If
        If (sh) Then
            visualizzaMsgErrore(My.Resources.SendErr, ex)
        End If
    End Sub


    'Funzione che permette la lettura della configurazione dello strumento collegato
    Private Sub btnLoadStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadStrum.Click
        ' Both load buttons stay disabled during the blocking read so that a second click cannot
        ' start an overlapping serial session. They are re-enabled on both the success and failure
        ' paths.
        btnLoadFile.Enabled = False
        btnLoadStrum.Enabled = False
        pBar2.Value = 0
        pBar2.Visible = True
        ' On success the wizard moves to step 11. On failure it returns to step 2 and shows the
        ' not-connected status.
        If (receiveModbus()) Then
            stato = 11
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        Else
            stato = 2
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If
        btnLoadFile.Enabled = True
        btnLoadStrum.Enabled = True
        pBar2.Value = 0
        pBar2.Visible = False
    End Sub

    ''' <summary>
    ''' Uses the same port setup as sendModbus, then decodes the device registers into the wizard
    ''' controls. It returns False on an empty reply or any exception, after rcvModbusError has
    ''' closed the port and shown the read error.
    ''' </summary>
    Private Function receiveModbus() As Boolean
        Try
            'Apro la comunicazione
            If (mCom.Serial_isOpen()) Then
                mCom.Serial_Close()
            End If
            Dim str As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            str = str.Substring(0, str.IndexOf(" "))
            Dim par As Parity
            If (cmbModbusParity.SelectedIndex = 0) Then
                par = Parity.None
            ElseIf (cmbModbusParity.SelectedIndex = 1) Then
                par = Parity.Even
            Else
                par = Parity.Odd
            End If

            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), str, par, 8, StopBits.One, 300, Handshake.None)

            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = numModbusAddr.Value
            mRtu.Timeout = 300


            Dim configurazione As Integer()
            ' Register 6 is set to 1 before reading, matching the value sendModbus writes after
            ' its configuration block.
            mRtu.Write_Single_Register(6, 1)
            ' Only the low 6 bits of register 7 are tested. When they are all zero, cmbMBon gets
            ' index 1; any other value gives index 0.
            configurazione = mRtu.Read_Holding_Registers(7, 1)
            If (configurazione.Length = 0) Then
                rcvModbusError(Nothing)
                Return False
            ElseIf ((configurazione(0) And 63) = 0) Then

                cmbMBon.SelectedIndex = 1

            Else
                cmbMBon.SelectedIndex = 0
            End If

            ' This reads four registers starting at 2, decoded in the same order sendModbus packs
            ' them: safety bits, safe timer, flags, then baud and address.
            configurazione = mRtu.Read_Holding_Registers(2, 4)
            If (configurazione.Length = 0) Then
                rcvModbusError(Nothing)
                Return False
            Else
                ' The high byte is the baud combo index and the low byte is the address. For
                ' example, 1541 gives index 6 and address 5.
                Me.cmbMBbaud.SelectedIndex = (configurazione(3) And 65280) / 256
                Me.numMBaddr.Value = (configurazione(3) And 255)
            End If

            '' Serie di comandi modbus ''

            pBar2.Value = 10

            pBar2.Value = 50
            ' Bit 3 clear means no parity. Bit 3 set with bit 4 set means Odd (index 2), and bit 3
            ' set with bit 4 clear means Even (index 1). This mirrors the parita_reg and
            ' (index-1)*16 packing in sendModbus.
            If (configurazione(2) And 8) <> 0 Then
                'parita' != none
                If (configurazione(2) And 16) <> 0 Then
                    'parita' = Odd
                    Me.cmbMBparity.SelectedIndex = 2
                Else
                    'parita' = Even
                    Me.cmbMBparity.SelectedIndex = 1
                End If
            Else
                'parita' = None
                Me.cmbMBparity.SelectedIndex = 0
            End If

            ' Only bit 2 is read back for the delay, so the delay combo is decoded as a two-choice
            ' value.
            If (configurazione(2) And 4) <> 0 Then
                'delay = 200ms
                Me.ComboBoxDelay.SelectedIndex = 1
            Else
                'delay = 0 ms
                Me.ComboBoxDelay.SelectedIndex = 0
            End If


            ' The output type must be decoded before the safety bits below, because its index
            ' decides whether those bits are inverted.
            If (configurazione(2) And 1) <> 0 Then
                'Uscite NC -> logica inversa
                Me.ComboBoxTipoUscite.SelectedIndex = 1
            Else
                'Uscite NO -> logica diretta
                Me.ComboBoxTipoUscite.SelectedIndex = 0
            End If


            Dim state As Byte
            ' Bit 7 of the flags register selects the error mode combo index, matching the *128
            ' term used when sending.
            If (configurazione(2) And 128) <> 0 Then
                state = 1
            Else
                state = 0
            End If
            ComboBoxErrorMode.SelectedIndex = state

            ''SAFE TIMER
            TrackBarSafeTimer.Value = configurazione(1)

            ''Gestione del register delle uscite
            ''bit 0, stato dell'uscita 1
            ''bit 1, stato dell'uscita 2
            ''bit 2, stato dell'uscita 3
            ''bit 3, stato dell'uscita 4
            ''bit 4, stato dell'uscita 5
            If (configurazione(0) And 1) <> 0 Then
                ' Each safety bit becomes index 1 when set. With NC outputs it is then flipped, so
                ' a raw register value of 31 under NC shows all five combos at 0.
                state = 1
            Else
                state = 0
            End If

            If (ComboBoxTipoUscite.SelectedIndex = 1) Then ''Inverte gli stati delle uscite
                If (state <> 0) Then
                    state = 0
                Else
                    state = 1
                End If
            End If
            ComboBoxError1.SelectedIndex = state


            If (configurazione(0) And 2) <> 0 Then
                state = 1
            Else
                state = 0
            End If

            If (ComboBoxTipoUscite.SelectedIndex = 1) Then ''Inverte gli stati delle uscite
                If (state <> 0) Then
                    state = 0
                Else
                    state = 1
                End If
            End If
            ComboBoxError2.SelectedIndex = state

            If (configurazione(0) And 4) <> 0 Then
                state = 1
            Else
                state = 0
            End If

            If (ComboBoxTipoUscite.SelectedIndex = 1) Then ''Inverte gli stati delle uscite
                If (state <> 0) Then
                    state = 0
                Else
                    state = 1
                End If
            End If
            ComboBoxError3.SelectedIndex = state

            If (configurazione(0) And 8) <> 0 Then
                state = 1
            Else
                state = 0
            End If

            If (ComboBoxTipoUscite.SelectedIndex = 1) Then ''Inverte gli stati delle uscite
                If (state <> 0) Then
                    state = 0
                Else
                    state = 1
                End If
            End If
            ComboBoxError4.SelectedIndex = state

            If (configurazione(0) And 16) <> 0 Then
                state = 1
            Else
                state = 0
            End If

            If (ComboBoxTipoUscite.SelectedIndex = 1) Then ''Inverte gli stati delle uscite
                If (state <> 0) Then
                    state = 0
                Else
                    state = 1
                End If
            End If
            ComboBoxError5.SelectedIndex = state

            pBar2.Value = 90
            pBar2.Value = 100

            mCom.Serial_Close()
            visualizzaMsg(My.Resources.ReadOk)
            Return True
        Catch ex As Exception
            rcvModbusError(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' This closes the port if it is still open and always shows the read error, because
    ''' receiveModbus has no silent mode. ex may be Nothing for an empty reply.
    ''' </summary>
    Private Sub rcvModbusError(ByVal ex As Exception)
        If (mCom.Serial_isOpen()) Then
            mCom.Serial_Close()
        End If
        visualizzaMsgErrore(My.Resources.ReadErr, ex)
    End Sub

    Private Sub btnSendStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendStrum.Click
        ' In offline mode a failed ricercaOffline sends the user back to step 2. It resets link
        ' parity to None and the baud to the default index, and restarts the port list refresh
        ' instead of sending.
        If (offline) Then
            If Not ricercaOffline() Then
                stato = 2
                txtStato.Text = My.Resources.StNonConnesso
                nuovaTab()
                btnIndietro.Enabled = False
                btnAvanti.Enabled = True
                cmbModbusParity.SelectedIndex = 0
                cmbModbusBaud.SelectedIndex = defaultBaudRateIndex
                Timer2_action()
                Timer2.Start()
                Return
            End If
        End If

        btnChangeCfg.Enabled = False
        btnSendStrum.Enabled = False
        pBar3.Value = 0
        pBar3.Visible = True
        ' The result of sendModbus is ignored here. It has already shown its own success or error
        ' message, because sh defaults to True.
        sendModbus(pBar3)
        btnChangeCfg.Enabled = True
        btnSendStrum.Enabled = True
        pBar3.Value = 0
        pBar3.Visible = False
        nuovaTab()
    End Sub

    Private Sub btnChangeCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCfg.Click
        ' stato5 is called before nuovaTab so that step 5 is prepared before the tab is shown.
        stato = 5
        stato5()
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on each Timer4 tick. It opens the port fresh with a 500 ms timeout, reads the output
    ''' inversion flag and the live output states, updates the five LEDs, and closes the port again.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        'non deve bloccarsi, alla prima mancata risposta da parte di uno strumento va avanti.
        Try
            Dim str As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            str = str.Substring(0, str.IndexOf(" "))
            pBarReading.Value = 0
            Dim par As Parity
            If (cmbModbusParity.SelectedIndex = 0) Then
                par = Parity.None
            ElseIf (cmbModbusParity.SelectedIndex = 1) Then
                par = Parity.Even
            Else
                par = Parity.Odd
            End If

            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), str, par, 8, StopBits.One, 300, Handshake.None)

            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = numModbusAddr.Value
            mRtu.Timeout = 500
            ' If checkConnected reports no device, polling stops, the user is told to change the
            ' Modbus parameters, and the wizard returns to step 2 with both navigation buttons
            ' disabled.
            If Not checkConnected(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), str, cmbModbusParity.SelectedIndex, numModbusAddr.Value) Then
                Timer4.Stop()
                visualizzaMsg(My.Resources.CambioParModbus)
                txtStato.Text = My.Resources.StNonConnesso
                stato = 2
                txtStato.Text = My.Resources.StNonConnesso
                btnAvanti.Enabled = False
                btnIndietro.Enabled = False
                nuovaTab()
            End If

            pBarReading.Value = 0
            pBarReading.Value = 50

            Dim registerReadRele As Integer()

            ' Bit 0 of register 4 is the inversion flag. It is stored in inversione_uscite and
            ' decides how the output bits below map to LED images.
            registerReadRele = mRtu.Read_Holding_Registers(4, 1)
            If (registerReadRele(0) And 1) <> 0 Then
                inversione_uscite = 1
            Else
                inversione_uscite = 0
            End If

            ' Bits 0 to 4 of register 1 are the five output states. A LED shows lit when its bit
            ' differs from the inversion flag. For example, bit set with no inversion means lit,
            ' and bit set with inversion means off.
            registerReadRele = mRtu.Read_Holding_Registers(1, 1)
            ''Gestione del register delle uscite
            ''bit 0, stato dell'uscita 1
            ''bit 1, stato dell'uscita 2
            ''bit 2, stato dell'uscita 3
            ''bit 3, stato dell'uscita 4
            ''bit 4, stato dell'uscita 5
            If (registerReadRele(0) And 1) <> 0 Then
                If (inversione_uscite <> 0) Then
                    Led_out1.BackgroundImage = My.Resources.led_spento
                Else
                    Led_out1.BackgroundImage = My.Resources.led_acceso
                End If
            Else

                If (inversione_uscite <> 0) Then
                    Led_out1.BackgroundImage = My.Resources.led_acceso
                Else
                    Led_out1.BackgroundImage = My.Resources.led_spento
                End If
            End If
            If (registerReadRele(0) And 2) <> 0 Then
                If (inversione_uscite <> 0) Then
                    Led_out2.BackgroundImage = My.Resources.led_spento
                Else
                    Led_out2.BackgroundImage = My.Resources.led_acceso
                End If
            Else
                If (inversione_uscite <> 0) Then
                    Led_out2.BackgroundImage = My.Resources.led_acceso
                Else
                    Led_out2.BackgroundImage = My.Resources.led_spento
                End If
            End If
            If (registerReadRele(0) And 4) <> 0 Then
                If (inversione_uscite <> 0) Then
                    Led_out3.BackgroundImage = My.Resources.led_spento
                Else
                    Led_out3.BackgroundImage = My.Resources.led_acceso
                End If
            Else
                If (inversione_uscite <> 0) Then
                    Led_out3.BackgroundImage = My.Resources.led_acceso
                Else
                    Led_out3.BackgroundImage = My.Resources.led_spento
                End If
            End If
            If (registerReadRele(0) And 8) <> 0 Then
                If (inversione_uscite <> 0) Then
                    Led_out4.BackgroundImage = My.Resources.led_spento
                Else
                    Led_out4.BackgroundImage = My.Resources.led_acceso
                End If
            Else
                If (inversione_uscite <> 0) Then
                    Led_out4.BackgroundImage = My.Resources.led_acceso
                Else
                    Led_out4.BackgroundImage = My.Resources.led_spento
                End If
            End If
            If (registerReadRele(0) And 16) <> 0 Then
                If (inversione_uscite <> 0) Then
                    Led_out5.BackgroundImage = My.Resources.led_spento
                Else
                    Led_out5.BackgroundImage = My.Resources.led_acceso
                End If
            Else
                If (inversione_uscite <> 0) Then
                    Led_out5.BackgroundImage = My.Resources.led_acceso
                Else
                    Led_out5.BackgroundImage = My.Resources.led_spento
                End If
            End If
            pBarReading.Value = 100
            mCom.Serial_Close()
        Catch ex As Exception
            ' Any exception during a poll is swallowed after closing the port, so the timer keeps
            ' ticking and tries again on the next tick.
            If (mCom.Serial_isOpen) Then
                mCom.Serial_Close()
            End If
        End Try
    End Sub
    Private Sub Procedura_guidata_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' lo esce solo se preme yes, lui preme yes se clicca col destro e seleziona chiudi o se clicca sulla x o alt+f4
        Dim risp As Boolean = visualizzaConfermaMsg(My.Resources.FinePrg)
        If Not risp Then
            ' Cancelling the FormClosing event keeps the form open whenever the user does not
            ' confirm the exit prompt.
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' A single serial wrapper and a single Modbus object are shared by sending, receiving and
    ''' polling. Each of these operations opens the port and closes it again itself.
    ''' </summary>
    Private mCom As New clsSeriale
    Private mRtu As New clsModbus

    Private tabs As TabPage() = {}
    ''' <summary>
    ''' Wizard step number. nuovaTab uses it to pick the tab, and showHelp uses it as the help
    ''' keyword key.
    ''' </summary>
    Private stato As Integer = 0


    ''' <summary>
    ''' Section and key names read by loadCfgDefFromFile. The OUTPUTS SAFETY VALUES key holds the
    ''' five output bits as a single integer.
    ''' </summary>
    Dim sezMain As String = "CONFIGURATION"
    Dim keyNoNc As String = "NONC"
    Dim KeySafeTime As String = "SAFE TIME"
    Dim KeyTxReset As String = "TX RESET TIMER"
    Dim KeyOutSafety As String = "OUTPUTS SAFETY VALUES"
    Dim KeyOutErrMode As String = "OUTPUTS ERROR MODE"
    Dim keyMBon As String = "MODBUS FROM"
    Dim keyMBaddr As String = "MODBUS ADDR"
    Dim keyMBbaud As String = "MODBUS BAUD"
    Dim keyMBparity As String = "MODBUS PARITY"
    Dim keyMBdelay As String = "MODBUS DELAY"

    Dim VALIs() As Integer = {}
    Dim dimVALIS As Integer = 0
    Dim wkdir As String = ""
    Dim ra_values() As String = {"6,0,1-15", "3,0,1-15", "8,0,1-15", "5,0,1-15"}
    Dim ra_index As Integer = 0
    Dim ra_addr As Integer = 0
    Dim ra_addr_max As Integer = 0
    Dim ra_total As Integer = 0
    Dim ra_tent As Integer = 0
    Dim ra_newAddr As Boolean = True
    Dim offline As Boolean = False
    ''' <summary>
    ''' Index into cmbModbusBaud that is restored whenever the link settings are reset after a
    ''' failed offline search.
    ''' </summary>
    Dim defaultBaudRateIndex As Integer = 6
    Dim lastBaudRateIndex As Integer = defaultBaudRateIndex
    Dim inifile As String = ""
    Dim cult As String = "en"
    Dim ricautAddr As Integer = 1
    Dim ricautBaud As Integer = 6
    Dim ricautParity As Integer = 0
    Dim ricautComs() As String = {}
    Dim ricautIndCom As Integer = 0

    ''' <summary>
    ''' Builds the settings path under the user's Documents folder, then applies the stored
    ''' language. If the language cannot be read or is invalid, it falls back to "en". The culture
    ''' is set before InitializeComponent so that the localized form resources are loaded in that
    ''' language.
    ''' </summary>
    Public Sub New()
        inifile = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        inifile = System.IO.Path.Combine(inifile, "Dratefen")
        inifile = System.IO.Path.Combine(inifile, "Easy_Z_DOUT")
        inifile = System.IO.Path.Combine(inifile, "Easy_Z_DOUT.ini")

        Try
            cult = clsINI.INI_LEGGI(inifile, sezGenerale, keyLang, "en")
            Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture(cult)
            Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.CreateSpecificCulture(cult)
        Catch ex As Exception
            cult = "en"
            Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture(cult)
            Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.CreateSpecificCulture(cult)
        End Try


        ' Inizializzazione della shell grafica
        InitializeComponent()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.EnableNotifyMessage, True)
        Me.UpdateStyles()
    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' The stored working directory is shown as the starting folder. It is written back to the
        ' INI only when the dialog returns OK.
        wkdir = clsINI.INI_LEGGI(inifile, sezGenerale, keyWkDir, "")
        Dim dialog As New System.Windows.Forms.FolderBrowserDialog
        dialog.Description = My.Resources.WorkDir
        dialog.SelectedPath = wkdir
        If (dialog.ShowDialog = DialogResult.OK) Then
            wkdir = dialog.SelectedPath
            clsINI.INI_SCRIVI(inifile, sezGenerale, keyWkDir, wkdir)
        End If
    End Sub

    Private Sub cmbMBon_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMBon.SelectedIndexChanged
        stato7()
    End Sub

    Private Sub btnStopRicAut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStopRicAut.Click
        ' Stopping Timer3 ends the automatic search, and the wizard returns to step 2 with both
        ' navigation buttons disabled.
        Timer3.Stop()
        stato = 2
        txtStato.Text = My.Resources.StNonConnesso
        nuovaTab()
        btnIndietro.Enabled = False
        btnAvanti.Enabled = False
    End Sub
    Private Sub btnSendMultipleStrum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendMultipleStrum.Click
        stato = 12
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        showHelp()
    End Sub

    Private Sub ButtonHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHome.Click
        ' All three timers are stopped before going to step 1, so that no poll, search or port
        ' refresh runs behind the home page.
        Timer4.Stop()
        Timer3.Stop()
        Timer2.Stop()
        stato = 1
        txtStato.Text = My.Resources.StNonConnesso
        btnAvanti.Enabled = True
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub

    Private Function convertVersionDratefen(ByVal s As String) As Version
        ' Characters 1, 2 and 3 become the major, minor and build numbers, and character 0 is
        ' skipped. For example, "v123" gives 1.2.3.0. A string shorter than four characters
        ' throws, and the caller's Catch reports it.
        Return New Version(s.Substring(1, 1), s.Substring(2, 1), s.Substring(3, 1), 0)
    End Function
    Private Sub checkVersione()
        Dim vers As Version = Nothing
        Dim url As String = ""
        Try
            Dim updateXML As String
            updateXML = clsINI.INI_LEGGI(inifile, sezGenerale, keyUpdate, "")

            ' The XML location comes from the INI. DTD processing is prohibited before any content
            ' is read.
            Dim xRead As New Xml.XmlTextReader(updateXML)
            xRead.DtdProcessing = Xml.DtdProcessing.Prohibit
            xRead.MoveToContent()

            Dim elName As String = ""
            ' The document is scanned only when the root element's name matches the configured
            ' name. Each text node is then attached to the most recent element name, so only
            ' "version" and "url" values are kept.
            If xRead.NodeType = Xml.XmlNodeType.Element And xRead.Name = clsINI.INI_LEGGI(inifile, sezGenerale, keyUpdateName, "") Then
                Do While xRead.Read()
                    If xRead.NodeType = Xml.XmlNodeType.Element Then
                        elName = xRead.Name
                    ElseIf xRead.NodeType = Xml.XmlNodeType.Text And xRead.HasValue Then
                        If elName = "version" Then
                            vers = convertVersionDratefen(xRead.Value)
                        ElseIf elName = "url" Then
                            url = xRead.Value
                        End If
                    End If
                Loop
            End If
            xRead.Close()
            ' If no version was found, vers stays Nothing. Version.CompareTo(Nothing) returns a
            ' positive value, so the user is told the program is up to date.
            If System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.CompareTo(vers) < 0 Then
                If visualizzaConfermaMsg(My.Resources.nuovaVersione) Then
                    If url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse url.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                        Process.Start(url)
                    End If
                End If
            Else
                visualizzaMsg(My.Resources.versioneAggiornata)
            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.Aggiornamento, ex)
        End Try
    End Sub

    Private Sub showHelp()
        Dim idx As String
        Dim helpFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath), My.Resources.HelpFile)
        Try
            ' The help keyword is looked up in the help section suffixed with the culture, using
            ' the step number as the key. For example, step 5 in "en" reads key "5". If help with
            ' that keyword throws, the file is opened without a keyword.
            idx = clsINI.INI_LEGGI(inifile, sezHelp & cult, String.Format("{0}", stato), "")

            Help.ShowHelp(Me, helpFile, HelpNavigator.KeywordIndex, idx)
        Catch ex As Exception
            Help.ShowHelp(Me, helpFile)
        End Try
    End Sub

    Private Sub Timer2_action()
        Try
            ' The previous selection index is restored after the list is rebuilt. A stale index
            ' that no longer fits the new list throws, and the empty Catch leaves the list rebuilt
            ' but unselected.
            Dim oldIndex = cmbModbusCom.SelectedIndex
            Dim portList() As String = mCom.Get_Serial
            ' The port names are sorted and then reversed, so they appear in descending string
            ' order. For example, COM1 and COM3 are listed as COM3, COM1.
            Array.Sort(portList)
            Array.Reverse(portList)
            cmbModbusCom.Items.Clear()
            For i As Integer = 0 To portList.Length - 1
                cmbModbusCom.Items.Add(portList(i))
            Next
            If portList.Length > 0 Then
                cmbModbusCom.SelectedIndex = oldIndex

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2_action()
    End Sub

    Private Sub Btn_InviaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_InviaCfg.Click
        If (offline) Then
            ' Like btnSendStrum, but a failed offline search goes to step 3 with both navigation
            ' buttons enabled.
            If Not ricercaOffline() Then
                stato = 3
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
                cmbModbusParity.SelectedIndex = 0
                cmbModbusBaud.SelectedIndex = defaultBaudRateIndex
                Timer2_action()
                Timer2.Start()
                Return
            End If
        End If

        btnSaveCfgFile.Enabled = False
        Btn_InviaCfg.Enabled = False
        pBar1.Value = 0
        pBar1.Visible = True
        ' sendModbus shows its own result message. The buttons are disabled only during the
        ' blocking send.
        sendModbus(pBar1)
        btnSaveCfgFile.Enabled = True
        Btn_InviaCfg.Enabled = True
        pBar1.Value = 0
        pBar1.Visible = False
    End Sub

    Private Sub btnModCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModCfg.Click
        ' Step 10 is shown with only the back button enabled.
        stato = 10
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub
End Class
