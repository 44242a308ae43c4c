<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Theory>
    <InlineData(0, "连接喷码机")>
    <InlineData(1, "Connect printer")>
    Public Sub Start_LoadsLanguageAndWritesEmbeddedConfig(language As Integer, button1 As String)
        ' The config file is looked up beside the running executable, so both cases check the same
        ' path after start.
        Dim config = IO.Path.Combine(Application.StartupPath, "dordato.afg")
        Dim f = StartDefault(language)
        Assert.Equal(button1, f.Button1.Text)
        Assert.True(IO.File.Exists(config))
        Assert.Contains("Text1_Text=净重80Kg#400", IO.File.ReadAllText(config))
        ' The value asserted in the file must also show on this control, tying the written config
        ' to the form's state.
        Assert.Equal("净重80Kg#400", f.AkdRText1.TextStr)
        Assert.Equal(0, f.ComboBox1.SelectedIndex)
        Assert.True(f.Panel1.Visible)
        f.Close()
    End Sub
End Class
