''' <summary>
''' The connection dialog: Ethernet (IP and port) or serial port (name and baud rate). It shows
''' Form1's current values and writes the chosen ones back into Form1.
''' </summary>
Public Class Form2

    Private Sub Form2_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        ComboBox2.Items.Clear()
        ComboBox2.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        ComboBox1.SelectedIndex = If(Form1.isEthernetConn, 0, 1)
        TextBox1.Text = Form1.AxWinsock1.RemoteHost
        TextBox2.Text = CStr(Form1.AxWinsock1.RemotePort)
        ComboBox2.Text = Form1.SerialPort1.PortName
        ComboBox3.Text = CStr(Form1.SerialPort1.BaudRate)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        GroupBox2.Enabled = ComboBox1.SelectedIndex = 0
        GroupBox3.Enabled = ComboBox1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Copies the fields into Form1. A port or baud rate that is not a number applies nothing.
    ''' </summary>
    Private Function Apply_Settings() As Boolean
        Dim port, baud As Integer
        If Not Integer.TryParse(TextBox2.Text, port) Or Not Integer.TryParse(ComboBox3.Text, baud) Then
            MsgBox(LanguageString.StrNotAVaildNum)
            Return False
        End If
        Form1.isEthernetConn = ComboBox1.SelectedIndex = 0
        Form1.AxWinsock1.RemoteHost = TextBox1.Text
        Form1.AxWinsock1.RemotePort = port
        Form1.SerialPort1.PortName = ComboBox2.Text
        Form1.SerialPort1.BaudRate = baud
        Return True
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not Apply_Settings() Then Exit Sub
        If Form1.isEthernetConn Then
            Form1.AxWinsock1.Connect()
        Else
            Try
                Form1.SerialPort1.Open()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Apply_Settings() Then Close()
    End Sub
End Class
