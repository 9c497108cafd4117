' Stand-in for clsModbus of the maker's Controlli_Dratefen library: a Modbus RTU master (functions 3, 6 and 16).
' Every request returns an empty array when no valid answer came after nRetry tries.
Namespace Controlli

    Public Class clsModbus

        Public nRetry As Integer = 1
        ''' <summary>Milliseconds to wait for each answer.</summary>
        Public Timeout As Integer = 300
        Public Address As Integer = 1

        Private mSer As clsSeriale

        Public Sub Modbus_setSerial(ByVal s As clsSeriale)
            mSer = s
        End Sub

        Public Function Read_Holding_Registers(ByVal start As Integer, ByVal count As Integer) As Integer()
            Dim ans As Byte() = Transact(New Byte() {3, start >> 8, start And 255, count >> 8, count And 255}, 3 + 2 * count)
            If ans.Length = 0 OrElse ans(2) <> 2 * count Then Return New Integer() {}
            Return Words(ans, 3, count)
        End Function

        ''' <summary>Returns {register, value} as the module echoes them.</summary>
        Public Function Write_Single_Register(ByVal reg As Integer, ByVal value As Integer) As Integer()
            Return Words(Transact(New Byte() {6, reg >> 8, reg And 255, (value >> 8) And 255, value And 255}, 6), 2, 2)
        End Function

        ''' <summary>Writes the first count values from start; returns {start, count} as the module echoes them.</summary>
        Public Function Write_Multiple_Register(ByVal start As Integer, ByVal count As Integer, ByVal values() As Integer) As Integer()
            Dim pdu(5 + 2 * count) As Byte
            pdu(0) = 16 : pdu(1) = start >> 8 : pdu(2) = start And 255
            pdu(3) = count >> 8 : pdu(4) = count And 255 : pdu(5) = 2 * count
            For i As Integer = 0 To count - 1
                pdu(6 + 2 * i) = (values(i) >> 8) And 255
                pdu(7 + 2 * i) = values(i) And 255
            Next
            Return Words(Transact(pdu, 6), 2, 2)
        End Function

        ''' <summary>Sends address + pdu + CRC and returns the answer without its CRC (answerLen bytes: address, function, data), or an empty array.</summary>
        Private Function Transact(ByVal pdu As Byte(), ByVal answerLen As Integer) As Byte()
            Dim frame(pdu.Length + 2) As Byte
            frame(0) = Address And 255
            pdu.CopyTo(frame, 1)
            AddCrc(frame)
            For t As Integer = 1 To Math.Max(1, nRetry)
                Try
                    mSer.Send(frame)
                    Dim deadline As DateTime = DateTime.Now.AddMilliseconds(Timeout)
                    Dim head As Byte() = mSer.Receive(5, deadline)
                    If head.Length = 5 AndAlso head(0) = frame(0) AndAlso head(1) = pdu(0) Then
                        Dim rest As Byte() = mSer.Receive(answerLen + 2 - 5, deadline)
                        Dim ans(answerLen + 1) As Byte
                        head.CopyTo(ans, 0)
                        rest.CopyTo(ans, 5)
                        If rest.Length = answerLen - 3 AndAlso Crc(ans, answerLen) = ans(answerLen) + ans(answerLen + 1) * 256 Then
                            ReDim Preserve ans(answerLen - 1)
                            Return ans
                        End If
                    End If
                    ' An exception reply (function Or 128), another address or a bad CRC is no valid answer.
                Catch ex As Exception
                End Try
            Next
            Return New Byte() {}
        End Function

        ''' <summary>count big-endian words of ans from byte first; empty when ans is empty (no valid answer).</summary>
        Private Shared Function Words(ByVal ans As Byte(), ByVal first As Integer, ByVal count As Integer) As Integer()
            If ans.Length = 0 Then Return New Integer() {}
            Dim v(count - 1) As Integer
            For i As Integer = 0 To count - 1
                v(i) = ans(first + 2 * i) * 256 + ans(first + 1 + 2 * i)
            Next
            Return v
        End Function

        Private Shared Sub AddCrc(ByVal frame As Byte())
            Dim c As Integer = Crc(frame, frame.Length - 2)
            frame(frame.Length - 2) = c And 255
            frame(frame.Length - 1) = c >> 8
        End Sub

        ''' <summary>CRC-16/Modbus of the first n bytes: polynomial &amp;HA001, start &amp;HFFFF.</summary>
        Private Shared Function Crc(ByVal b As Byte(), ByVal n As Integer) As Integer
            Dim c As Integer = &HFFFF
            For i As Integer = 0 To n - 1
                c = c Xor b(i)
                For j As Integer = 1 To 8
                    If (c And 1) <> 0 Then c = (c >> 1) Xor &HA001 Else c >>= 1
                Next
            Next
            Return c
        End Function

    End Class

End Namespace
