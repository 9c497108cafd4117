Imports System.Reflection
Imports Controlli_Dratefen.Controlli
Imports EasyZDOUT
Imports R = EasyZDOUT.My.Resources.Resources

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the wizard as the program does, with an empty user INI, and answers the modal dialogs it shows.
''' Run inside stubs/with-module.sh --no-module: each test starts the module stand-ins it needs.
''' </summary>
Public MustInherit Class WizardTest
    Implements IDisposable

    Protected Shared ReadOnly Ini As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Dratefen", "Easy_Z_DOUT", "Easy_Z_DOUT.ini")
    Protected Shared ReadOnly Port As String = "/dev/ttyUSB9"
    Protected ReadOnly Tmp As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "zdout-test-" & Guid.NewGuid().ToString("N"))).FullName
    Protected f As Procedura_guidata
    Private ReadOnly modules As New List(Of Process)

    Protected Sub New()
        If IO.File.Exists(Ini) Then IO.File.Delete(Ini)
        ' Under the test runner Application.ExecutablePath is the runner's, not the program's.
        Procedura_guidata.default_ini = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Procedura_guidata).Assembly.Location), "default.zdout")
        f = NewWizard()
    End Sub

    Protected Function NewWizard() As Procedura_guidata
        Dim w As New Procedura_guidata()
        w.Show()
        Application.DoEvents()
        Return w
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
        For Each p As Process In modules
            StopModule(p)
        Next
        IO.Directory.Delete(Tmp, True)
    End Sub

    ''' <summary>Starts the module stand-in on the other end of the port; it answers at addr.</summary>
    Protected Function StartModule(Optional addr As Integer = 1, Optional fw As Integer = 1800, Optional dip As Integer = 0) As Process
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" --addr {2} --fw {3} --dip {4}", Environment.GetEnvironmentVariable("ZDOUT_MODULE_EXE"), Environment.GetEnvironmentVariable("ZDOUT_MODULE_TTY"), addr, fw, dip)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.StartsWith("ready", p.StandardOutput.ReadLine())
        modules.Add(p)
        Return p
    End Function

    Protected Sub StopModule(p As Process)
        If Not p.HasExited Then p.Kill()
        p.WaitForExit()
    End Sub

    ''' <summary>Reads holding registers of the stand-in at addr, as a Modbus master beside the program.</summary>
    Protected Function ModuleRegisters(start As Integer, count As Integer, Optional addr As Integer = 1) As Integer()
        Dim s As New clsSeriale
        s.Serial_Open(Port, 38400, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, 300, IO.Ports.Handshake.None)
        Try
            Dim m As New clsModbus With {.nRetry = 3, .Timeout = 300, .Address = addr}
            m.Modbus_setSerial(s)
            Return m.Read_Holding_Registers(start, count)
        Finally
            s.Serial_Close()
        End Try
    End Function

    Protected ReadOnly Property Page As TabPage
        Get
            Return f.TabControl1.TabPages(0)
        End Get
    End Property

    ''' <summary>
    ''' Runs act, answering each modal dialog it opens with the next reply: a DialogResult for a message,
    ''' a language name for the language dialog, a path for a file or folder dialog; OK when none is left.
    ''' Returns the texts of the messages shown.
    ''' </summary>
    Protected Function Answer(act As Action, ParamArray replies() As Object) As List(Of String)
        Dim shown As New List(Of String)
        Dim queue As New Queue(Of Object)(replies)
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick,
            Sub()
                For Each o As Form In New ArrayList(Application.OpenForms)
                    If Not o.Visible OrElse o.DialogResult <> DialogResult.None OrElse Not o.Modal Then Continue For
                    Dim reply As Object = If(queue.Count > 0, queue.Dequeue(), DialogResult.OK)
                    If TypeOf o Is frmVisualizzaMessaggio Then
                        shown.Add(o.Controls.OfType(Of Label)().First().Text)
                        Console.WriteLine("MSG: " & shown.Last())
                        o.DialogResult = reply
                    ElseIf TypeOf o Is frmSelezioneLinguaggio Then
                        o.Controls.OfType(Of ComboBox)().First().SelectedItem = reply
                        o.DialogResult = DialogResult.OK
                    ElseIf o.GetType().Name = "DialogForm" Then
                        Dim owner As Object = o.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
                        If TypeOf owner Is FolderBrowserDialog Then
                            CType(owner, FolderBrowserDialog).SelectedPath = reply
                        Else
                            o.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = reply
                        End If
                        o.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK" OrElse b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                    End If
                Next
            End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>Lets the program's timers run until cond holds, for at most seconds.</summary>
    Protected Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until cond()
            If DateTime.Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Presses a button as the mouse does: the button takes the focus, then is clicked.</summary>
    Protected Sub Press(b As Button)
        f.ActiveControl = b
        b.PerformClick()
    End Sub

    ''' <summary>Presses Next times times.</summary>
    Protected Sub NextPage(Optional times As Integer = 1)
        For i As Integer = 1 To times
            f.btnAvanti.PerformClick()
        Next
    End Sub

    ''' <summary>Pages 0 to 2, then offline to the configuration menu (page 9).</summary>
    Protected Sub GoOffline()
        NextPage(2)
        Press(f.btnOffline)
    End Sub

    ''' <summary>Pages 0 to 2, then a manual connection to the stand-in at addr; returns the messages shown.</summary>
    Protected Function ConnectManually(Optional addr As Integer = 1) As List(Of String)
        NextPage(2)
        Press(f.btnRicercaMan)
        f.cmbModbusCom.SelectedItem = Port
        f.numModbusAddr.Value = addr
        Return Answer(AddressOf f.btnAvanti.PerformClick)
    End Function

    ''' <summary>True when the LED shows the lit colour.</summary>
    Protected Shared Function Lit(led As PictureBox) As Boolean
        Return CType(led.BackgroundImage, Bitmap).GetPixel(0, 0).ToArgb() = R.led_acceso.GetPixel(0, 0).ToArgb()
    End Function

End Class
