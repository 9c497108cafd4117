Imports System.IO.Ports

' Stand-in for clsSeriale of the maker's Controlli_Dratefen library: one serial port on System.IO.Ports.SerialPort.
Namespace Controlli

    Public Class clsSeriale

        Private port As SerialPort

        ''' <summary>The machine's serial port names.</summary>
        Public Function Get_Serial() As String()
            Return SerialPort.GetPortNames()
        End Function

        ''' <summary>Opens portName with these settings, which Send uses again to reopen a closed port. Throws when the port cannot be opened.</summary>
        Public Sub Serial_Open(ByVal portName As String, ByVal baud As Integer, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal timeoutMs As Integer, ByVal handshake As Handshake)
            Serial_Close()
            port = New SerialPort(portName, baud, parity, dataBits, stopBits)
            port.Handshake = handshake
            port.ReadTimeout = timeoutMs
            port.WriteTimeout = timeoutMs
            port.Open()
        End Sub

        Public Sub Serial_Close()
            If Serial_isOpen() Then port.Close()
        End Sub

        Public Function Serial_isOpen() As Boolean
            Return port IsNot Nothing AndAlso port.IsOpen
        End Function

        ''' <summary>Sends frame, reopening the port with the last settings when it was closed, after dropping unread input.</summary>
        Public Sub Send(ByVal frame As Byte())
            If port Is Nothing Then Throw New InvalidOperationException("No serial port was opened.")
            If Not port.IsOpen Then port.Open()
            port.DiscardInBuffer()
            port.Write(frame, 0, frame.Length)
        End Sub

        ''' <summary>Reads up to count bytes, waiting until the deadline; returns what arrived.</summary>
        Public Function Receive(ByVal count As Integer, ByVal deadline As DateTime) As Byte()
            Dim buf(count - 1) As Byte
            Dim n As Integer = 0
            Do While n < count AndAlso DateTime.Now < deadline
                If port.BytesToRead > 0 Then
                    n += port.Read(buf, n, Math.Min(count - n, port.BytesToRead))
                Else
                    Threading.Thread.Sleep(2)
                End If
            Loop
            ReDim Preserve buf(n - 1)
            Return buf
        End Function

    End Class

End Namespace
