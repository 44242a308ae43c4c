Imports WindowsApplication1
Imports System.Drawing

''' <summary>The jobs off the link: texts, counters, configs, pictures, languages, print times, messages, help and exit, each through Form1's own handlers and dialogs.</summary>
Public Class JobTests
    Function TempDir() As String
        ' Each call makes a fresh folder named with a GUID in N form, so runs don't share files;
        ' each caller deletes its folder at the end.
        Dim d = IO.Path.Combine(IO.Path.GetTempPath(), "jt" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

    ' Mono's file dialog: go to the file's folder (its last folder may be gone), type the name, Open/Save.
    Function FileAnswer(path As String) As Action(Of Form)
        Return Sub(d)
                   ' MWFFileView is found by its type name, and its ChangeDirectory overload is
                   ' looked up by the (Object, String) signature and invoked through reflection
                   ' with a null first argument.
                   Dim view = d.Controls.Cast(Of Control)().First(Function(c) c.GetType().Name = "MWFFileView")
                   view.GetType().GetMethod("ChangeDirectory", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance, Nothing, {GetType(Object), GetType(String)}, Nothing).Invoke(view, {Nothing, IO.Path.GetDirectoryName(path)})
                   ' Only a plain ComboBox in DropDown style is taken as the name box; comparing
                   ' the exact type skips any derived combo box type.
                   d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = path
                   ' The accept button is Open or Save, depending on which dialog is shown.
                   CType(d.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ' Mono's folder dialog: the dialog behind the form takes the path, then OK.
    Function FolderAnswer(path As String) As Action(Of Form)
        Return Sub(d)
                   ' The shown form keeps its FolderBrowserDialog in a private field named owner;
                   ' SelectedPath is set on that object, and the tests then see it in Label6.
                   Dim owner = d.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d)
                   CType(owner, FolderBrowserDialog).SelectedPath = path
                   d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    ' Clicks Manual send and returns the text of the frame the peer gets.
    Function Send(f As Form1, p As PrinterPeer) As String
        f.Button2.PerformClick()
        Return DataText(p)
    End Function

    <Fact>
    Public Sub TextBlocks_FixedListCounterAndDisabled()
        ' The CSV rows give b1 and d2 in column 1, while the text file is read as whole lines.
        Dim d = TempDir(), csv = IO.Path.Combine(d, "l.csv"), txt = IO.Path.Combine(d, "l.txt")
        IO.File.WriteAllLines(csv, {"a,b1", "c,d2"})
        IO.File.WriteAllLines(txt, {"x", "y"})
        Dim f = StartDefault()
        With f.AkdRText2
            ' TextType 1 reads from an external file, and ExternalFType 1 with ExternalFColumn 1
            ' picks the second comma-separated field.
            .TextEnable = True : .TextType = 1 : .ExternalFType = 1 : .ExternalFColumn = 1
        End With
        ' The file is chosen through block 2's own Button1, so FileAnswer answers that block's
        ' file dialog.
        Dialogs(Sub() f.AkdRText2.Button1.PerformClick(), FileAnswer(csv))
        With f.AkdRText3
            ' TextType 2 is a counter with 3 digits, step 5, starting at 8.
            .TextEnable = True : .TextType = 2 : .CounterBit = 3 : .CounterWay = 5 : .CounterValue = 8
        End With
        Using p As New PrinterPeer()
            Connect(f, p)
            ' Block 1's default text comes first, then block 2 takes the first CSV row. The
            ' counter prints its value before stepping, so the sends give 008, then 013, then 018.
            Assert.Equal("_OK1:净重80Kg#400_END1_OK2:b1_END2_OK3:008_END3", Send(f, p))
            Assert.Equal("_OK1:净重80Kg#400_END1_OK2:d2_END2_OK3:013_END3", Send(f, p))
            ' The file has only two rows, so the third send wraps back to b1.
            Assert.Equal("_OK1:净重80Kg#400_END1_OK2:b1_END2_OK3:018_END3", Send(f, p))
            f.AkdRText1.TextEnable = False
            f.AkdRText2.ExternalFType = 0
            Dialogs(Sub() f.AkdRText2.Button1.PerformClick(), FileAnswer(txt))
            ' With block 1 off its part vanishes, and ExternalFType 0 yields the whole line x. The
            ' counter keeps going from 018 to 023.
            Assert.Equal("_OK2:x_END2_OK3:023_END3", Send(f, p))
            f.AkdRText2.TextEnable = False
            ' With block 2 disabled, only the counter is left, still stepping by 5 to 028.
            Assert.Equal("_OK3:028_END3", Send(f, p))
        End Using
        f.Close()
        IO.Directory.Delete(d, True)
    End Sub

    <Theory>
    <InlineData("", 5, True)>
    <InlineData("7", 7, False)>
    Public Sub Counter_FieldNotANumberShowsPleaseInputAndKeepsValue(typed As String, way As Long, warned As Boolean)
        Dim f = StartDefault()
        f.AkdRText1.CounterWay = 5
        ' Moving focus to TextBox7 after typing makes TextBox6 check its text. An empty field
        ' shows PleaseInput and puts back 5, while 7 is taken with no warning.
        Dim seen = Dialogs(Sub()
                               f.AkdRText1.TextBox6.Focus()
                               f.AkdRText1.TextBox6.Text = typed
                               f.AkdRText1.TextBox7.Focus()
                           End Sub)
        Assert.Equal(warned, seen.Any(Function(s) s.Contains(f.AkdRText1.PleaseInput)))
        Assert.Equal(way, f.AkdRText1.CounterWay)
        Assert.Equal(CStr(way), f.AkdRText1.TextBox6.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Pictures_FolderListsImagesFitsAndScales()
        Dim d = TempDir()
        ' One 200x100 black bitmap is saved in five formats, and a text file is added beside them.
        ' The listing keeps png, bmp, jpeg and jpg and leaves out gif and txt.
        Using b As New Bitmap(200, 100), g = Graphics.FromImage(b)
            g.Clear(Color.Black)
            b.Save(IO.Path.Combine(d, "a.png"), Imaging.ImageFormat.Png)
            b.Save(IO.Path.Combine(d, "b.bmp"), Imaging.ImageFormat.Bmp)
            b.Save(IO.Path.Combine(d, "c.jpeg"), Imaging.ImageFormat.Jpeg)
            b.Save(IO.Path.Combine(d, "d.jpg"), Imaging.ImageFormat.Jpeg)
            b.Save(IO.Path.Combine(d, "e.gif"), Imaging.ImageFormat.Gif)
        End Using
        IO.File.WriteAllText(IO.Path.Combine(d, "f.txt"), "x")
        Dim f = StartDefault()
        Dialogs(Sub() f.Button5.PerformClick(), FolderAnswer(d))
        Assert.Equal(d, f.Label6.Text)
        ' The items are sorted first so the check doesn't rely on the listing order.
        Assert.Equal({"a.png", "b.bmp", "c.jpeg", "d.jpg"}, f.ListBox1.Items.Cast(Of String)().OrderBy(Function(x) x))
        ' The first image is selected as soon as the folder is listed.
        Assert.Equal(0, f.ListBox1.SelectedIndex)
        f.ListBox1.SelectedItem = "a.png"
        ' Fitted: 200x100 in the 258x137 box is drawn 258x129, centred, so the top rows stay empty.
        Dim shown = CType(f.PictureBox1.Image, Bitmap)
        Assert.Equal(f.PictureBox1.Size, shown.Size)
        Assert.Equal(Color.Black.ToArgb(), shown.GetPixel(shown.Width \ 2, shown.Height \ 2).ToArgb())
        ' Row 1 lies inside the (137-129)/2 = 4 row top margin, so its alpha is 0.
        Assert.Equal(0, shown.GetPixel(shown.Width \ 2, 1).A)
        ' PictureBox3 starts at the original 200x100, which is the 100% scale.
        Assert.Equal(New Size(200, 100), f.PictureBox3.Image.Size)
        f.TrackBar1.Value = 50
        ' Setting Value does not raise Scroll, so OnScroll is invoked through reflection; at 50
        ' the picture becomes 100x50.
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TrackBar1, {EventArgs.Empty})
        Assert.Equal("50%", f.Label9.Text)
        Assert.Equal(New Size(100, 50), f.PictureBox3.Image.Size)
        f.Close()
        IO.Directory.Delete(d, True)
    End Sub

    <Fact>
    Public Sub Config_SaveAsThenOpenBringsEveryValueBack()
        ' The folder holds the config, a three-line list and two pictures, so every saved setting
        ' points at something real.
        Dim d = TempDir(), cfg = IO.Path.Combine(d, "a.afg"), list = IO.Path.Combine(d, "l.txt")
        IO.File.WriteAllLines(list, {"p", "q", "r"})
        Using b As New Bitmap(20, 10)
            b.Save(IO.Path.Combine(d, "1.png")) : b.Save(IO.Path.Combine(d, "2.png"))
        End Using
        Dim f = StartDefault()
        With f.AkdRText1
            .TextEnable = False : .TextStart = "<" : .TextEnd = ">" : .TextStr = "fix"
        End With
        With f.AkdRText2
            .TextEnable = True : .TextType = 1 : .ExternalFType = 1 : .ExternalFColumn = 0
        End With
        Dialogs(Sub() f.AkdRText2.Button1.PerformClick(), FileAnswer(list))
        ' ListIndex 2 selects the third line, r, which must come back as ListSelectItem.
        f.AkdRText2.ListIndex = 2
        With f.AkdRText3
            .TextType = 2 : .CounterBit = 4 : .CounterWay = 3 : .CounterValue = 42
        End With
        f.ComboBox1.SelectedIndex = 2
        f.NumericUpDown1.Value = 2500
        f.SentLimit = 9
        Dialogs(Sub() f.Button5.PerformClick(), FolderAnswer(d))
        f.ListBox1.SelectedIndex = 1
        f.CheckBox1.Checked = True
        f.TrackBar1.Value = 60
        ' The file is saved through 另存为AToolStripMenuItem and the form is closed. A fresh form
        ' then opens the file, so every value checked below must come from the file.
        Dialogs(Sub() f.另存为AToolStripMenuItem.PerformClick(), FileAnswer(cfg))
        f.Close()
        f = StartDefault()
        Dialogs(Sub() f.打开OToolStripMenuItem.PerformClick(), FileAnswer(cfg))
        ' TextEnable is compared as a string so that one array can hold all four values.
        Assert.Equal({"False", "<", ">", "fix"}, {CStr(f.AkdRText1.TextEnable), f.AkdRText1.TextStart, f.AkdRText1.TextEnd, f.AkdRText1.TextStr})
        Assert.Equal({1, 1, 0, 2}, {f.AkdRText2.TextType, f.AkdRText2.ExternalFType, f.AkdRText2.ExternalFColumn, f.AkdRText2.ListIndex})
        Assert.Equal(list, f.AkdRText2.FileName)
        Assert.Equal("r", f.AkdRText2.ListSelectItem)
        Assert.Equal({2L, 4L, 3L, 42L}, {f.AkdRText3.TextType, f.AkdRText3.CounterBit, f.AkdRText3.CounterWay, f.AkdRText3.CounterValue})
        Assert.Equal({2L, 2500L, 9L}, {f.ComboBox1.SelectedIndex, CLng(f.NumericUpDown1.Value), f.SentLimit})
        Assert.True(f.Panel3.Visible)
        ' Label5 shows the limit and the count sent; 9 is restored with nothing sent yet.
        Assert.Equal("9/0", f.Label5.Text)
        Assert.Equal(d, f.Label6.Text)
        Assert.Equal({1, 60}, {f.ListBox1.SelectedIndex, f.TrackBar1.Value})
        Assert.Equal("60%", f.Label9.Text)
        Assert.True(f.CheckBox1.Checked)
        ' Opening the file records it as ConfigFile, which the next test shows a plain Save then
        ' writes back to.
        Assert.Equal(cfg, f.ConfigFile)
        f.Close()
        IO.Directory.Delete(d, True)
    End Sub

    <Fact>
    Public Sub Config_SaveWritesCurrentFileOrFallsToSaveAs_StartLoadsDordato()
        Dim d = TempDir(), cfg = IO.Path.Combine(d, "b.afg"), dordato = IO.Path.Combine(Application.StartupPath, "dordato.afg")
        Dim f = StartDefault()
        ' With ConfigFile empty, Save falls back to the Save As dialog, which is the only dialog
        ' seen.
        f.ConfigFile = ""
        Dim seen = Dialogs(Sub() f.保存SToolStripMenuItem.PerformClick(), FileAnswer(cfg))
        Assert.StartsWith("Save As:", seen.Single())
        f.AkdRText1.TextStr = "second"
        ' Now that ConfigFile is set, Save writes with no dialog, and the key Text1_Text holds
        ' block 1's TextStr.
        Assert.Empty(Dialogs(Sub() f.保存SToolStripMenuItem.PerformClick()))
        Assert.Contains("Text1_Text=second", IO.File.ReadAllText(cfg))
        f.Close()
        Try
            ' StartForm1 picks up dordato.afg beside the executable. The file is deleted in
            ' Finally so later tests start without it.
            IO.File.Copy(cfg, dordato, True)
            f = StartForm1()
            Assert.Equal("second", f.AkdRText1.TextStr)
            f.Close()
        Finally
            IO.File.Delete(dordato)
            IO.Directory.Delete(d, True)
        End Try
    End Sub

    <Theory>
    <InlineData(0, "chinese")>
    <InlineData(1, "english")>
    <InlineData(2, "russian")>
    <InlineData(3, "french")>
    <InlineData(4, "german")>
    <InlineData(5, "spanish")>
    <InlineData(6, "malay")>
    <InlineData(7, "portuguese")>
    <InlineData(8, "ukrainian")>
    <InlineData(9, "arabic")>
    Public Sub Language_MenuSavesChoiceAndRestartLoadsAll92Lines(item As Integer, name As String)
        Dim settings = WindowsApplication1.My.MySettings.Default
        Try
            Dim f = StartDefault()
            ' Each item under 内容CToolStripMenuItem picks a language and shows a single notice that
            ' a restart is needed.
            Dim seen = Dialogs(Sub() f.内容CToolStripMenuItem.DropDownItems(item).PerformClick())
            Assert.Contains(LanguageString.StrRebootTakeEffect, seen.Single())
            f.Close()
            ' Reload rereads the stored settings, so the check proves the choice was saved and not
            ' only held in memory.
            settings.Reload()
            Assert.Equal(item, settings.language)
            ' Language files are read as UTF-16 and must have exactly 92 lines. The first line
            ' feeds Button1 and the last feeds PleaseInput.
            Dim lines = IO.File.ReadAllLines(IO.Path.Combine(Folder, "language-" & name & ".txt"), System.Text.Encoding.Unicode)
            Assert.Equal(92, lines.Length)
            f = StartForm1(settings.language)
            Assert.Equal(lines(0), f.Button1.Text)
            Assert.Equal(lines(91), f.AkdRText1.PleaseInput)
            f.Close()
        Finally
            ' Resetting to 0 and saving keeps this theory's choice from reaching later tests.
            settings.language = 0
            settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub PrintTimes_AsksAgainOnBadNumberCancelKeepsLimit()
        Dim f = StartDefault(1)
        ' Answers are dequeued in order: abc is rejected and 25 is accepted.
        Dim typed As New Queue(Of String)({"abc", "25"})
        Dim seen = Dialogs(Sub() f.Button12.PerformClick(),
                           Sub(d)
                               Dim box = d.Controls.OfType(Of TextBox)().FirstOrDefault()
                               ' A dialog without a TextBox is the warning box; closing it brings
                               ' the prompt back.
                               If box Is Nothing Then d.Close() : Return
                               box.Text = typed.Dequeue()
                               d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                           End Sub)
        ' Three dialogs appear: the prompt, the StrNotAVaildNum warning, and the prompt again.
        Assert.Equal(3, seen.Count)
        Assert.Contains(LanguageString.StrNotAVaildNum, seen(1))
        Assert.StartsWith(LanguageString.StrInputSentTimes, seen(2))
        Assert.Equal(25, f.SentLimit)
        Assert.Equal("25/0", f.Label5.Text)
        ' Cancel leaves the limit unchanged.
        Dialogs(Sub() f.Button12.PerformClick(), Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick())
        Assert.Equal("25/0", f.Label5.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Messages_CopyPutsLogOnClipboardClearEmptiesIt()
        Dim f = StartDefault()
        For Each copy In {f.复制CToolStripMenuItem, f.复制消息ToolStripMenuItem}
            ' Without a link, Button2 logs StrDevNotConnect, so the log has text before each copy.
            f.Button2.PerformClick()
            ' Clearing first keeps a leftover clipboard from passing the check.
            Clipboard.Clear()
            copy.PerformClick()
            Assert.Contains(LanguageString.StrDevNotConnect, Clipboard.GetText())
            Assert.Equal(f.RichTextBox1.Text, Clipboard.GetText())
        Next
        For Each clear In {f.粘贴PToolStripMenuItem, f.清除消息ToolStripMenuItem}
            f.Button2.PerformClick()
            ' Each clear item must empty the log after a fresh line has been added.
            clear.PerformClick()
            Assert.Equal("", f.RichTextBox1.Text)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub Help_AboutDocumentAndExit()
        Dim f = StartDefault(), pdf = IO.Path.Combine(Folder, "Help.pdf")
        Dim seen = Dialogs(Sub() f.关于AToolStripMenuItem.PerformClick())
        Assert.StartsWith(LanguageString.StrAbout & ":", seen.Single())
        Assert.Contains(LanguageString.StrInfo1, seen.Single())
        ' Help.pdf is checked to be a PDF, then moved away so that the missing-file warning
        ' StrWarning4 appears.
        Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf))
        IO.File.Move(pdf, pdf & ".away")
        Try
            Assert.Contains(LanguageString.StrWarning4, Dialogs(Sub() f.帮助文档ToolStripMenuItem.PerformClick()).Single())
        Finally
            ' It is moved back in Finally, so the file is there for the next step and later runs.
            IO.File.Move(pdf & ".away", pdf)
        End Try
        ' With the file there it is handed to the desktop; without xdg-open Mono throws.
        Assert.Empty(Dialogs(Sub()
                                 Try
                                     f.帮助文档ToolStripMenuItem.PerformClick()
                                 Catch ex As ComponentModel.Win32Exception
                                 End Try
                             End Sub))
        ' Exit must dispose the form.
        f.退出XToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
