Imports System.Drawing
Imports WindowsApplication1

''' <summary>
''' Each job over the Ethernet link (and the serial refusals), driven through Form1's buttons
''' against a PrinterPeer on 127.0.0.1.
''' </summary>
Public Class LinkTests
    Private Sub Finish(f As Form1, p As PrinterPeer)
        ' The socket is closed first, then the form, and the peer goes last.
        f.AxWinsock1.Close()
        f.Close()
        p.Dispose()
    End Sub

    ' A page message; 26 bytes carry ink levels 10 %, 20 % ... 80 %, counter 300 and 8 levels.
    Private Function Page(pg As Integer) As Byte()
        ' Byte 0 stays 0 and byte 1 holds the page number. Each ink level is (j+1)*1000 stored low
        ' byte first: 1000 is stored as 232, 3 and reads back as 10 %.
        Dim m(25) As Byte
        m(1) = pg
        For j = 0 To 7
            m(2 + 2 * j) = ((j + 1) * 1000) Mod 256
            m(3 + 2 * j) = ((j + 1) * 1000) \ 256
        Next
        ' Bytes 18 and 19 give 44 + 1*256 = 300, the counter shown in Label4.
        m(18) = 44 : m(19) = 1 : m(25) = 8
        Return m
    End Function

    Private Function Logged(f As Form1, s As String) As Integer
        ' A line counts only when it ends with a space and the message, so a message buried inside
        ' other text isn't counted.
        Return f.RichTextBox1.Lines.Count(Function(l) l.EndsWith(" " & s))
    End Function

    Private Function Warned(click As Action) As String
        ' Every dialog text is joined with | so that one Contains checks them all.
        Return String.Join("|", Dialogs(click))
    End Function

    <Fact>
    Public Sub Connect_Disconnect_AndPrinterGone()
        Dim f = StartDefault(1)
        Dim p As New PrinterPeer()
        Connect(f, p)
        Assert.Equal(StrConnected, f.Label1.Text)
        Assert.Equal(Color.FromArgb(0, 255, 0), f.Label1.BackColor)
        ' Label10 shows the address, a dash and the peer's port.
        Assert.Equal("127.0.0.1-" & p.Port, f.Label10.Text)
        Assert.Equal(1, Logged(f, StrConnectSuceess))
        Pump(1100) ' Timer1 polls the link state once a second
        ' On a live link, Button1 disconnects.
        f.Button1.PerformClick()
        Assert.True(WaitFor(Function() f.Label1.Text = StrNotConnected))
        Assert.False(f.isDevConned)
        Connect(f, p)
        f.RichTextBox1.Clear()
        ' Dropping the peer's side must be logged as StrConnecteDised exactly once, and Label1
        ' must go back to StrNotConnected.
        p.Drop()
        Assert.True(WaitFor(Function() Logged(f, StrConnecteDised) = 1))
        Assert.Equal(StrNotConnected, f.Label1.Text)
        Finish(f, p)
    End Sub

    <Fact>
    Public Sub PageStates_ShowPageInkCounter_AndShortMessagesChangeNoInk()
        Dim f = StartDefault(1)
        Dim p As New PrinterPeer()
        Connect(f, p)
        ' Page 5 is the main page: Panel5 is shown and Button11 offers the edit page.
        p.Send(Page(5))
        Assert.Equal(StrMainPage, f.Label3.Text)
        Assert.True(f.Panel5.Visible And Not f.Panel4.Visible)
        Assert.Equal(StrToEditPage, f.Button11.Text)
        ' Page 4 is the edit page, where Button11 opens a file.
        p.Send(Page(4))
        Assert.Equal(StrEditPage, f.Label3.Text)
        Assert.Equal(StrOpenFile, f.Button11.Text)
        ' One manual send makes SentCount 1 before printing. After page 2, Label5 still reads 0.
        f.Button2.PerformClick()
        DataText(p)
        Assert.True(WaitFor(Function() f.SentCount = 1))
        p.Send(Page(2))
        Assert.Equal(StrInPringting, f.Label3.Text)
        Assert.True(f.Panel4.Visible And Not f.Panel5.Visible)
        ' The Page bytes read back as ink levels 10 to 80 %, and the last one reaches the chart's
        ' eighth point.
        Assert.Equal({10.0, 20, 30, 40, 50, 60, 70, 80}, f.demoInk)
        Assert.Equal(80.0, f.Chart1.Series(0).Points(7).YValues(0))
        Assert.Equal("300", f.Label4.Text)
        Assert.Equal("0", f.Label5.Text)
        ' Timed mode: a short page-2 message must still get as far as starting it.
        f.ComboBox1.SelectedIndex = 1
        For Each pg In {2, 3}
            ' A 25-byte message, one short of Page's 26 and all 255 after the page byte, must
            ' change neither ink nor counter.
            Dim m = Enumerable.Repeat(CByte(255), 25).ToArray()
            m(0) = 0 : m(1) = pg
            p.Send(m)
            Assert.Equal(10.0, f.demoInk(0))
            Assert.Equal("300", f.Label4.Text)
        Next
        ' Timer2 running shows that the short page-2 message still started timed sending.
        Assert.True(f.Timer2.Enabled)
        ' Page 1 is the pause page, where Button8 offers to start printing.
        p.Send(Page(1))
        Assert.Equal(StrPrintPause, f.Label3.Text)
        Assert.Equal(StrStartPrint, f.Button8.Text)
        Finish(f, p)
    End Sub

    <Fact>
    Public Sub Commands_SentOnlyFromTheirPages()
        Dim f = StartDefault(1)
        Dim p As New PrinterPeer()
        Connect(f, p)
        Dim sent = 0
        ' page, button, command sent (0: none)
        For Each c In {"5 10 2", "4 10 2", "2 10 0", "2 8 3", "1 8 2", "5 8 0", "2 9 1", "1 9 1", "4 9 0", "5 11 6", "4 11 5", "1 11 0"}
            Dim v = c.Split(" "c)
            p.Send(Page(v(0)))
            ' searchAllChildren True finds the button at any nesting depth.
            CType(f.Controls.Find("Button" & v(1), True)(0), Button).PerformClick()
            If v(2) = "0" Then
                ' A refused command is checked by waiting 200 ms and finding the peer's buffer
                ' still empty.
                Pump(200)
                Assert.True(p.Count() = 0, c)
            Else
                ' Each sent command is three bytes: 69, 67 and the command number.
                Assert.Equal(New Byte() {69, 67, v(2)}, p.Take(3))
                sent += 1
            End If
        Next
        ' Each command sent is logged once.
        Assert.True(WaitFor(Function() Logged(f, StrCommandSented) = sent))
        Finish(f, p)
    End Sub

    <Fact>
    Public Sub FileList_Form3ShowsNames_OpenSendsTheSelected()
        Dim f = StartDefault(1)
        Dim p As New PrinterPeer()
        Connect(f, p)
        p.Send(Page(4))
        ' On the edit page, Button11 asks for the file list with command 5.
        f.Button11.PerformClick()
        Assert.Equal(New Byte() {69, 67, 5}, p.Take(3))
        Dim names As Object() = Nothing
        ' The reply is byte 2, the names separated by CrLf, then two zero bytes that must not
        ' become a name.
        Dialogs(Sub() p.Send(New Byte() {2}.Concat(Gb.GetBytes("LABEL1" & vbCrLf & "标签2")).Concat({0, 0}).ToArray()),
                Sub(d)
                    Dim c As Form3 = d
                    names = c.ListBox1.Items.Cast(Of Object).ToArray()
                    c.ListBox1.SelectedIndex = 1
                    c.Button1.PerformClick()
                End Sub)
        Assert.Equal({"LABEL1", "标签2"}, names)
        ' Open sends command 4 followed by the selected name's encoded bytes, eight bytes in all.
        Assert.Equal(New Byte() {69, 67, 4}.Concat(Gb.GetBytes("标签2")), p.Take(8))
        ' A lone 3 from the printer is logged as a successful open.
        p.Send(3)
        Assert.Equal(1, Logged(f, StrFileOpenSuccess))
        Finish(f, p)
    End Sub

    <Fact>
    Public Sub ManualSend_EnabledBlocksInOrder_CountedAndAcknowledged()
        Dim f = StartDefault(1)
        f.Button2.PerformClick()
        ' Without a link the send is refused and logged, and the count stays 0.
        Assert.Equal(1, Logged(f, StrDevNotConnect))
        Assert.Equal("0", f.Label5.Text)
        Dim p As New PrinterPeer()
        Connect(f, p)
        f.Button2.PerformClick()
        ' Only block 1 is enabled by default, and its text is framed by _OK1: and _END1.
        Assert.Equal("_OK1:净重80Kg#400_END1", DataText(p))
        Assert.True(WaitFor(Function() f.Label5.Text = "1"))
        Assert.Equal(1, Logged(f, StrDataSented))
        ' A lone 5 from the printer is logged as StrDataUpdated.
        p.Send(5)
        Assert.Equal(1, Logged(f, StrDataUpdated))
        f.AkdRText1.TextEnable = False
        f.AkdRText2.TextEnable = True
        f.AkdRText3.TextEnable = True
        f.Button2.PerformClick()
        ' Enabled blocks go out in order, 2 then 3; block 3's default counter is six zeros.
        Assert.Equal("_OK2:合格_END2_OK3:000000_END3", DataText(p))
        Finish(f, p)
    End Sub

    <Fact>
    Public Sub PictureSend_OnePacketUpTo1024Bytes_ThenSeveral_AndNextPicture()
        ' With the 22 text bytes, 986 image bytes fill one 1024-byte packet.
        Dim sizes = {New Size(8, 986), New Size(8, 987), New Size(200, 100)}, packets = {1, 2, 3}
        ' Image bytes are (w*h+7)\8. An 8x986 picture is 986 bytes, which fills one packet; 8x987
        ' needs a second packet for one byte. A 200x100 picture is 2500 bytes, split 986 + 1020 +
        ' 494 over three packets.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "linktests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        For i = 0 To 2
            Using b As New Bitmap(sizes(i).Width, sizes(i).Height)
                b.Save(IO.Path.Combine(dir, i & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        ' A config naming the picture folder, loaded through File > Open.
        Dim cfg = IO.Path.Combine(dir, "pictures.afg")
        ' Image_Enable and Image_Path in the Content section turn picture sending on for that
        ' folder.
        IO.File.WriteAllText(cfg, "[Content]" & vbCrLf & "Image_Enable=True" & vbCrLf & "Image_Path=" & dir & vbCrLf)
        Dim f = StartDefault(1)
        ' Starting the dialog in the folder lets the answer type just the full path.
        f.OpenFileDialog1.InitialDirectory = dir
        Dialogs(Sub() f.打开OToolStripMenuItem.PerformClick(), Sub(d)
                                                                  Dim all = Descendants(d)
                                                                  ' The empty plain ComboBox is the name box, and
                                                                  ' Descendants reaches nested controls.
                                                                  all.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) And c.Text = "").Text = cfg
                                                                  all.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                                              End Sub)
        Assert.True(f.CheckBox1.Checked)
        Assert.Equal(3, f.ListBox1.Items.Count)
        Dim p As New PrinterPeer()
        Connect(f, p)
        For s = 1 To 4
            ' The picture sent is the selected one, and its file name is its index into sizes.
            Dim at = f.ListBox1.SelectedIndex, k = CInt(IO.Path.GetFileNameWithoutExtension(f.ListBox1.SelectedItem))
            ' rest is what remains after the first packet; it is negative when the picture is
            ' smaller than 986 bytes.
            Dim w = sizes(k).Width, h = sizes(k).Height, n = packets(k), rest = (w * h + 7) \ 8 - 986
            f.Button2.PerformClick()
            Dim head = p.Take(38)
            ' The head is 69, 84, the packet count n, index 0, then 1, 0, 0, 22. Bytes 34 to 37
            ' give width and height, high byte first.
            Assert.Equal(New Byte() {69, 84, n, 0, 1, 0, 0, 22}, head.Take(8))
            Assert.Equal(w & "x" & h, (head(34) * 256 + head(35)) & "x" & (head(36) * 256 + head(37)))
            ' The first packet carries up to 986 image bytes after its 38-byte head.
            p.Take(986 + Math.Min(rest, 0))
            For i = 1 To n - 1
                ' Each further packet has a four-byte head with its index, followed by up to 1020
                ' image bytes.
                Assert.Equal(New Byte() {69, 84, n, i}, p.Take(4))
                p.Take(Math.Min(rest, 1020))
                rest -= 1020
            Next
            ' After each send the selection moves on and wraps after the third picture, so the
            ' fourth send repeats picture 0.
            Assert.Equal((at + 1) Mod 3, f.ListBox1.SelectedIndex)
        Next
        Pump(200)
        Assert.Equal(0, p.Count())
        ' Each picture counts once, however many packets it took.
        Assert.Equal("4", f.Label5.Text)
        Assert.Equal(4, Logged(f, StrDataSented))
        Finish(f, p)
        IO.Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub TimedSend_OnlyWhilePrinting_UntilStopOrPageLeft()
        Dim f = StartDefault(1)
        Dim p As New PrinterPeer()
        Connect(f, p)
        f.ComboBox1.SelectedIndex = 1
        f.NumericUpDown1.Value = 300
        p.Send(Page(5))
        ' Timed sending refuses to start off the print page.
        Assert.Contains(StrWarning1, Warned(Sub() f.Button3.PerformClick()))
        Assert.False(f.Timer2.Enabled)
        p.Send(Page(2)) ' entering print starts it
        Assert.Equal(StrStop, f.Button3.Text)
        ' The interval comes from NumericUpDown1.
        Assert.Equal(300, f.Timer2.Interval)
        ' Two frames arrive while the timer runs.
        DataText(p)
        DataText(p)
        f.Button3.PerformClick()
        Assert.Equal(StrStartRun, f.Button3.Text)
        ' Frames in flight at the stop are cleared after 100 ms. The next 500 ms, more than one
        ' 300 ms interval, must then bring none.
        Pump(100)
        p.Clear()
        Pump(500)
        Assert.Equal(0, p.Count())
        ' Leaving page 2 for page 1, 4 or 5 stops timed sending and unlocks ComboBox1 and
        ' NumericUpDown1.
        For Each leave In {1, 4, 5}
            p.Send(Page(2))
            Assert.Equal(StrStop, f.Button3.Text)
            p.Send(Page(leave))
            Assert.Equal(StrStartRun, f.Button3.Text)
            Assert.Equal(StrStartRun, f.Button4.Text)
            Assert.False(f.Timer2.Enabled)
            Assert.True(f.ComboBox1.Enabled And f.NumericUpDown1.Enabled)
        Next
        Pump(100)
        p.Clear()
        Pump(500)
        Assert.Equal(0, p.Count())
        Finish(f, p)
    End Sub

    <Fact>
    Public Sub PerCycleSend_EachCycleBringsTheNext_UntilStopped()
        Dim f = StartDefault(1)
        Dim p As New PrinterPeer()
        Connect(f, p)
        f.ComboBox1.SelectedIndex = 2
        p.Send(Page(5))
        ' Per-cycle sending also refuses to start off the print page.
        Assert.Contains(StrWarning3, Warned(Sub() f.Button4.PerformClick()))
        Assert.Equal(StrStartRun, f.Button4.Text)
        p.Send(Page(2)) ' entering print starts it with a first send
        Assert.Equal(StrStop, f.Button4.Text)
        DataText(p)
        For i = 1 To 2
            ' Each page-3 message brings exactly one more frame.
            p.Send(Page(3))
            DataText(p)
        Next
        f.Button4.PerformClick()
        Assert.Equal(StrStartRun, f.Button4.Text)
        ' Once stopped, a page-3 message sends nothing.
        p.Send(Page(3))
        Pump(200)
        Assert.Equal(0, p.Count())
        ' Starting again while printing sends one frame at once.
        f.Button4.PerformClick()
        DataText(p)
        ' Page 1 ends per-cycle sending and unlocks ComboBox1.
        p.Send(Page(1))
        Assert.Equal(StrStartRun, f.Button4.Text)
        Assert.True(f.ComboBox1.Enabled)
        Finish(f, p)
    End Sub

    <Fact>
    Public Sub PrintLimit_PausesInsteadOfSendingMore()
        Dim f = StartDefault(1)
        Dim p As New PrinterPeer()
        Connect(f, p)
        ' The limit dialog's TextBox gets 2, and its OK button is clicked.
        Dialogs(Sub() f.Button12.PerformClick(), Sub(d)
                                                       d.Controls.OfType(Of TextBox).First().Text = "2"
                                                       d.Controls.OfType(Of Button).First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                                                   End Sub)
        Assert.Equal("2/0", f.Label5.Text)
        f.ComboBox1.SelectedIndex = 2
        p.Send(Page(2))
        DataText(p)
        Assert.True(WaitFor(Function() f.Label5.Text = "2/1"))
        p.Send(Page(3))
        DataText(p)
        Assert.True(WaitFor(Function() f.Label5.Text = "2/2"))
        p.Send(Page(3))
        ' At the limit, the next cycle sends command 3 instead of data, the same command Button8
        ' sends on page 2.
        Assert.Equal(New Byte() {69, 67, 3}, p.Take(3))
        Pump(200)
        Assert.Equal(0, p.Count())
        Finish(f, p)
    End Sub

    <Fact>
    Public Sub Serial_PortThatWillNotOpen_ShowsErrorAndRefusesSends()
        Dim f = StartDefault(1)
        Dim port = IO.Path.Combine(IO.Path.GetTempPath(), "no-such-port")
        Dim err = ""
        Try
            ' The expected message comes from opening the same path directly, so the check doesn't
            ' rest on the platform's wording.
            Call New IO.Ports.SerialPort(port).Open()
        Catch ex As Exception
            err = ex.Message
        End Try
        Dim seen = Dialogs(Sub() f.Button1.PerformClick(), Sub(d)
                                                                If TypeOf d IsNot Form2 Then d.Close() : Return
                                                                Dim c As Form2 = d
                                                                c.ComboBox1.SelectedIndex = 1
                                                                c.ComboBox2.Text = port
                                                                c.ComboBox3.Text = "19200"
                                                                ' clicked from the dialog's own loop, so its message box is answered too
                                                                c.BeginInvoke(Sub()
                                                                                  c.Button1.PerformClick()
                                                                                  c.Close()
                                                                              End Sub)
                                                            End Sub)
        Assert.NotEqual("", err)
        Assert.Contains(seen, Function(s) s.Contains(err))
        Assert.False(f.isEthernetConn)
        ' The port name and baud rate are kept even though the port failed to open.
        Assert.Equal(port, f.SerialPort1.PortName)
        Assert.Equal(19200, f.SerialPort1.BaudRate)
        Pump(1100)
        Assert.Equal(StrNotConnected, f.Label1.Text)
        f.Button2.PerformClick()
        Assert.Equal(1, Logged(f, StrDevNotConnect))
        ' The port is gone while Form1 still counts it open (Timer1 has not polled): the failed
        ' write is neither logged as sent nor counted.
        f.isDevConned = True
        f.Button2.PerformClick()
        Assert.Equal(1, Logged(f, StrDataSendFail))
        Assert.Equal(0, Logged(f, StrDataSented))
        Assert.Equal("0", f.Label5.Text)
        f.ComboBox1.SelectedIndex = 2
        ' Starting per-cycle sending on this serial link is refused with StrWarning2.
        Assert.Contains(StrWarning2, Warned(Sub() f.Button4.PerformClick()))
        f.Close()
    End Sub
End Class
