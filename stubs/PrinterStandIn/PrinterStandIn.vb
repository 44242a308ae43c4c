' A stand-in for the inkjet printer's Ethernet remote interface (a device is not rebuilt), for trying and testing the remote tool.
Module PrinterStandIn
    Dim gb As Encoding = Encoding.GetEncoding("gb2312")
    Dim files As New List(Of String)
    Dim client As Socket
    Dim page As Integer = 5
    Dim counter As Long = 0
    Dim ink() As Integer = {9000, 8000, 7000, 6000, 5000, 4000, 3000, 2000}
    Dim buf As New List(Of Byte)
    Dim imgLeft As Long = 0 ' image bytes still to come in continuation packets
    Dim packets As Integer = 0

    Sub Main(args As String())
        Console.OutputEncoding = New UTF8Encoding(False)
        Dim port As Integer = 9100
        If args.Length > 0 Then port = CInt(args(0))
        For i = 1 To args.Length - 1 : files.Add(args(i)) : Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Say("listening on 127.0.0.1:" & port)
        Do
            client = listener.AcceptSocket()
            Say("client connected")
            buf.Clear() : imgLeft = 0 : page = 5
            Try
                SendPage(5)
                Dim chunk(4095) As Byte
                Do
                    Dim n = client.Receive(chunk)
                    If n = 0 Then Exit Do
                    For i = 0 To n - 1 : buf.Add(chunk(i)) : Next
                    Parse()
                Loop
            Catch ex As SocketException
            End Try
            client.Close()
            Say("client left")
        Loop
    End Sub

    Sub Say(line As String)
        Console.WriteLine(line)
        Console.Out.Flush()
    End Sub

    ' Takes every complete frame off the front of buf; an incomplete one waits for more bytes.
    Sub Parse()
        Do While buf.Count >= 3
            If buf(0) <> 69 Or (buf(1) <> 67 And buf(1) <> 84) Then
                Say("ignored byte " & buf(0))
                buf.RemoveAt(0)
            ElseIf imgLeft > 0 Then ' continuation packet: ET, count, index, image bytes
                Dim take = Math.Min(1020, imgLeft)
                If buf.Count < 4 + take Then Return
                Say("packet " & (buf(3) + 1) & "/" & buf(2))
                buf.RemoveRange(0, 4 + take)
                imgLeft -= take
                If imgLeft = 0 Then FrameDone()
            ElseIf buf(1) = 67 Then ' command: EC, cmd (OPEN: the file name is the rest)
                Dim cmd = buf(2), name = ""
                If cmd = 4 Then name = gb.GetString(buf.ToArray(), 3, buf.Count - 3)
                buf.RemoveRange(0, If(cmd = 4, buf.Count, 3))
                Command(cmd, name)
            Else ' data: ET, count, index, picture flag, 0, text length hi lo, text [, picture]
                If buf.Count < 8 Then Return
                Dim textLen = buf(6) * 256 + buf(7), pic = buf(4) = 1
                Dim head = 8 + textLen + If(pic, 8, 0), take = 0L, total = 0L
                If buf.Count < head Then Return
                Dim line = "DATA """ & gb.GetString(buf.ToArray(), 8, textLen) & """"
                If pic Then
                    Dim w = buf(head - 4) * 256 + buf(head - 3), h = buf(head - 2) * 256 + buf(head - 1)
                    total = (CLng(w) * h + 7) \ 8
                    take = Math.Max(0, Math.Min(total, 1024 - 16 - textLen))
                    If buf.Count < head + take Then Return
                    line &= " picture " & w & "x" & h & " packet 1/" & buf(2)
                End If
                Say(line)
                buf.RemoveRange(0, head + take)
                imgLeft = total - take
                If imgLeft = 0 Then FrameDone()
            End If
        Loop
    End Sub

    Sub Command(cmd As Integer, name As String)
        Dim names() = {"command 0", "BACK", "PRINT", "PAUSE", "OPEN " & name, "FILELIST", "EDIT"}
        Dim line = If(cmd <= 6, names(cmd), "command " & cmd)
        If cmd = 6 And page = 5 Then
            Say(line) : page = 4 : SendPage(4)
        ElseIf cmd = 5 And page = 4 Then
            Say(line)
            Dim list = gb.GetBytes(String.Join(vbCrLf, files))
            Dim m(list.Length) As Byte
            m(0) = 2 : list.CopyTo(m, 1)
            Send(m, "file list")
        ElseIf cmd = 4 And page = 4 Then
            Say(line)
            If files.Contains(name) Then Send(New Byte() {3}, "open ack") Else Send(New Byte() {1, 0}, "error 0")
        ElseIf cmd = 2 And (page = 5 Or page = 4 Or page = 1) Then
            Say(line) : page = 2 : SendPage(2)
        ElseIf cmd = 3 And page = 2 Then
            Say(line) : page = 1 : SendPage(1)
        ElseIf cmd = 1 And (page = 2 Or page = 1) Then
            Say(line) : page = 5 : SendPage(5)
        Else
            Say(line & " (ignored on page " & page & ")")
        End If
    End Sub

    ' The last packet of a data frame has come: acknowledge it, and while printing count one print.
    Sub FrameDone()
        Send(New Byte() {5}, "data ack")
        If page <> 2 Then Return
        Thread.Sleep(300)
        counter += 1
        For i = 0 To 7 : ink(i) = Math.Max(0, ink(i) - 3 - i) : Next
        SendPage(3)
    End Sub

    ' Pages 2 and 3 carry the eight ink levels and the print counter; the others are two bytes.
    Sub SendPage(p As Integer)
        If p <> 2 And p <> 3 Then Send(New Byte() {0, p}, "page " & p) : Return
        Dim m(25) As Byte
        m(1) = p
        For i = 0 To 7 : m(2 + 2 * i) = ink(i) And 255 : m(3 + 2 * i) = ink(i) >> 8 : Next
        For i = 0 To 6 : m(18 + i) = (counter >> (8 * i)) And 255 : Next
        m(25) = 8
        Send(m, "page " & p & " counter " & counter)
    End Sub

    ' One message a write, with a short gap so the client's reads do not join two messages.
    Sub Send(m() As Byte, what As String)
        client.Send(m)
        Say("-> " & what)
        Thread.Sleep(50)
    End Sub
End Module
