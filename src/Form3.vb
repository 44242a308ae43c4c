''' <summary>
''' The printer's file list. Open sends the selected name to the printer through Form1.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' Replaces the list with the names in Text, one a line. Empty lines are dropped.
    ''' </summary>
    Public Sub SetListData(Text As String)
        ListBox1.Items.Clear()
        ListBox1.Items.AddRange(Text.Split(New Char() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Form1.Demo_Command_Open_File(ListBox1.SelectedItem.ToString())
        Close()
    End Sub
End Class
