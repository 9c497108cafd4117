' Stand-in for the Z-D-OUT module (a device) for tests: a small Modbus RTU slave on a
' pseudo serial port. It is not the real module nor its firmware; it keeps only the
' registers the program uses (holding registers 0..8 and 66..69).
' Usage: ZdoutModule.exe PORT [--addr N] [--fw N] [--dip N]   (defaults 1, 1800, 0)
Option Strict Off
Imports System.Collections.Generic
Imports System.IO

Module ZdoutModule
    Const NREGS As Integer = 70
    Dim regs(NREGS - 1) As Integer
    Dim addr As Integer = 1

    Function Crc(b As IList(Of Byte), n As Integer) As Integer
        Dim c As Integer = &HFFFF
        For i As Integer = 0 To n - 1
            c = c Xor b(i)
            For k As Integer = 1 To 8
                If (c And 1) <> 0 Then c = (c >> 1) Xor &HA001 Else c = c >> 1
            Next
        Next
        Return c
    End Function

    Function Finish(r As List(Of Byte)) As Byte()
        Dim c As Integer = Crc(r, r.Count)
        r.Add(CByte(c And 255)) : r.Add(CByte(c >> 8))
        Return r.ToArray()
    End Function

    Function Word(f As List(Of Byte), i As Integer) As Integer
        Return f(i) * 256 + f(i + 1)
    End Function

    Function Exc(fn As Integer, code As Integer) As Byte()
        Return Finish(New List(Of Byte) From {CByte(addr), CByte(fn Or &H80), CByte(code)})
    End Function

    ' Writes one register; False when it does not exist or is read-only (0, 7, 8).
    Function Store(r As Integer, v As Integer) As Boolean
        If r < 0 OrElse r >= NREGS OrElse r = 0 OrElse r = 7 OrElse r = 8 Then Return False
        regs(r) = If(r = 1, v And 31, v)
        Return True
    End Function

    Sub Command()
        If regs(6) = 1 Then Array.Copy(regs, 66, regs, 2, 4)
    End Sub

    ' Answer to one complete frame with a good CRC, or Nothing for no reply.
    Function Answer(f As List(Of Byte)) As Byte()
        ' A frame for address 0 gets no reply here and changes no register, whereas under Modbus
        ' RTU a slave carries out a broadcast write sent to address 0 without replying.
        If f(0) <> addr Then Return Nothing
        Dim fn As Integer = f(1)
        Select Case fn
            Case 3
                Dim start As Integer = Word(f, 2), cnt As Integer = Word(f, 4)
                If cnt < 1 OrElse cnt > 125 Then Return Exc(fn, 3)
                If start + cnt > NREGS Then Return Exc(fn, 2)
                Dim r As New List(Of Byte) From {CByte(addr), 3, CByte(cnt * 2)}
                For i As Integer = start To start + cnt - 1
                    r.Add(CByte(regs(i) >> 8 And 255)) : r.Add(CByte(regs(i) And 255))
                Next
                Return Finish(r)
            Case 6
                Dim reg As Integer = Word(f, 2)
                If Not Store(reg, Word(f, 4)) Then Return Exc(fn, 2)
                If reg = 6 Then Command()
                Return Finish(f.GetRange(0, 6))
            Case 16
                Dim start As Integer = Word(f, 2), cnt As Integer = Word(f, 4)
                If cnt < 1 OrElse cnt > 123 OrElse f(6) <> cnt * 2 Then Return Exc(fn, 3)
                For i As Integer = start To start + cnt - 1
                    If i < 0 OrElse i >= NREGS OrElse i = 0 OrElse i = 7 OrElse i = 8 Then Return Exc(fn, 2)
                Next
                For i As Integer = 0 To cnt - 1
                    Store(start + i, Word(f, 7 + 2 * i))
                Next
                If start <= 6 AndAlso 6 < start + cnt Then Command()
                Return Finish(f.GetRange(0, 6))
            Case Else
                Return Exc(fn, 1)
        End Select
    End Function

    Function CrcOk(buf As List(Of Byte), len As Integer) As Boolean
        Return Crc(buf, len - 2) = buf(len - 2) + 256 * buf(len - 1)
    End Function

    ' Length of the frame at the start of buf: -1 = not yet known, 0 = garbage.
    Function FrameLength(buf As List(Of Byte)) As Integer
        If buf.Count < 2 Then Return -1
        Select Case buf(1)
            Case 3, 6 : Return 8
            Case 16 : Return If(buf.Count < 7, -1, If(buf(6) > 246, 0, 9 + buf(6)))
            Case Else ' unknown function: all that has come, if its CRC is good
                Return If(buf.Count < 4, -1, If(CrcOk(buf, buf.Count), buf.Count, 0))
        End Select
    End Function

    Sub Usage()
        Console.Error.WriteLine("usage: ZdoutModule.exe PORT [--addr N] [--fw N] [--dip N]")
        Environment.Exit(2)
    End Sub

    Sub Main(args As String())
        Dim fw As Integer = 1800, dip As Integer = 0
        If args.Length < 1 OrElse args.Length Mod 2 = 0 Then Usage()
        For i As Integer = 1 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--addr" : addr = CInt(args(i + 1))
                Case "--fw" : fw = CInt(args(i + 1))
                Case "--dip" : dip = CInt(args(i + 1))
                Case Else : Usage()
            End Select
        Next
        regs(0) = 512 : regs(3) = 10 : regs(5) = 6 * 256 + addr : regs(7) = dip : regs(8) = fw
        Array.Copy(regs, 2, regs, 66, 4)

        Dim inp As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Dim outp As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Console.WriteLine("ready " & args(0) & " addr " & addr)
        Console.Out.Flush()

        Dim buf As New List(Of Byte), chunk(511) As Byte, last As DateTime = DateTime.UtcNow
        Do
            Dim n As Integer
            Try
                n = inp.Read(chunk, 0, chunk.Length)
            Catch ex As IOException
                Console.Error.WriteLine("ZdoutModule: " & args(0) & ": " & ex.Message)
                Return
            End Try
            If n <= 0 Then Threading.Thread.Sleep(20) : Continue Do
            ' A partial frame is dropped only after more than 100 ms without input, whereas Modbus
            ' RTU ends a frame after a silence of 3.5 character times.
            If (DateTime.UtcNow - last).TotalMilliseconds > 100 Then buf.Clear() ' a gap ends any partial frame
            last = DateTime.UtcNow
            For i As Integer = 0 To n - 1 : buf.Add(chunk(i)) : Next
            Do
                Dim len As Integer = FrameLength(buf)
                If len < 0 OrElse buf.Count < len Then Exit Do
                If len = 0 OrElse Not CrcOk(buf, len) Then
                    buf.RemoveAt(0) ' garbage or bad CRC: resync one byte further
                    Continue Do
                End If
                Dim reply As Byte() = Answer(buf.GetRange(0, len))
                buf.RemoveRange(0, len)
                If reply IsNot Nothing Then outp.Write(reply, 0, reply.Length) : outp.Flush()
            Loop
        Loop
    End Sub
End Module
