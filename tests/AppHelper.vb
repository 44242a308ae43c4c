Imports WindowsApplication1

''' <summary>
''' Starts Form1 as the program does (My.Forms, shown, Load run) in the program's folder, pumps
''' its events and answers its modal dialogs.
''' </summary>
Module AppHelper
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Function StartForm1(Optional language As Integer = 0) As Form1
        Environment.CurrentDirectory = Folder
        WindowsApplication1.My.Settings.language = language
        With WindowsApplication1.My.MyProject.Forms
            .Form2 = Nothing
            .Form3 = Nothing
            .Form1 = Nothing
            .Form1.Show()
            Pump()
            Return .Form1
        End With
    End Function

    ''' <summary>Form1 with the embedded default config (no dordato.afg left by another test).</summary>
    Public Function StartDefault(Optional language As Integer = 0) As Form1
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "dordato.afg"))
        Return StartForm1(language)
    End Function

    ''' <summary>Button1 opens Form2; Ethernet, 127.0.0.1 and the peer's port; Form2's Button1 connects.</summary>
    Public Sub Connect(f As Form1, p As PrinterPeer)
        Dim n = p.Connects
        Dialogs(Sub() f.Button1.PerformClick(), Sub(d)
                                                      Dim c As Form2 = d
                                                      c.ComboBox1.SelectedIndex = 0
                                                      c.TextBox1.Text = "127.0.0.1"
                                                      c.TextBox2.Text = CStr(p.Port)
                                                      c.Button1.PerformClick()
                                                  End Sub)
        Assert.True(WaitFor(Function() f.isDevConned And p.Connects > n))
    End Sub

    Public ReadOnly Gb As System.Text.Encoding = System.Text.Encoding.GetEncoding("gb2312")

    ''' <summary>Takes one text data frame off the peer and returns its text.</summary>
    Public Function DataText(p As PrinterPeer) As String
        Dim h = p.Take(8)
        Assert.Equal(New Byte() {69, 84, 1, 0, 0, 0}, h.Take(6))
        Return Gb.GetString(p.Take(h(6) * 256 + h(7)))
    End Function

    Public Sub Pump(Optional ms As Integer = 100)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>Pumps until the condition holds or the time is up.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional ms As Integer = 5000) As Boolean
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do Until condition()
            If DateTime.Now > until Then Return False
            Pump(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Runs action; each modal dialog it opens is handed to answer (or closed) and the texts of
    ''' the dialogs are returned.
    ''' </summary>
    Public Function Dialogs(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If known.Contains(f) OrElse Not f.Visible Then Continue For
                                   known.Add(f)
                                   ' Mono's message box paints its text: it is read from the form's own fields.
                                   Dim fields = f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
                                   Dim texts = fields.Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))
                                   seen.Add(f.Text + ": " + String.Join(" ", texts.Concat(Descendants(f).Select(Function(x) x.Text))))
                                   If answer Is Nothing Then f.Close() Else answer(f)
                               Next
                           End Sub
        t.Start()
        action()
        Pump(300)
        t.Stop()
        Return seen
    End Function

    Public Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function
End Module
