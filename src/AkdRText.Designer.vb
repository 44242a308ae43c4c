Namespace Global.AkdRTextObj

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class AkdRText
        Inherits System.Windows.Forms.UserControl

        'UserControl 重写 Dispose，以清理组件列表。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows 窗体设计器所必需的
        Private components As System.ComponentModel.IContainer

        '注意: 以下过程是 Windows 窗体设计器所必需的
        '可以使用 Windows 窗体设计器修改它。
        '不要使用代码编辑器修改它。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.CheckBox1 = New System.Windows.Forms.CheckBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.TextBox3 = New System.Windows.Forms.TextBox()
            Me.ComboBox2 = New System.Windows.Forms.ComboBox()
            Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
            Me.ListBox1 = New System.Windows.Forms.ListBox()
            Me.RadioButton3 = New System.Windows.Forms.RadioButton()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.TextBox5 = New System.Windows.Forms.TextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.TextBox6 = New System.Windows.Forms.TextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.TextBox7 = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.TextBox4 = New System.Windows.Forms.TextBox()
            Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
            CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'CheckBox1
            '
            Me.CheckBox1.Checked = True
            Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
            Me.CheckBox1.Location = New System.Drawing.Point(3, 3)
            Me.CheckBox1.Name = "CheckBox1"
            Me.CheckBox1.Size = New System.Drawing.Size(313, 20)
            Me.CheckBox1.TabIndex = 0
            Me.CheckBox1.Text = "启用"
            Me.CheckBox1.UseVisualStyleBackColor = True
            '
            'Label1
            '
            Me.Label1.Location = New System.Drawing.Point(3, 28)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(88, 21)
            Me.Label1.TabIndex = 1
            Me.Label1.Text = "起始符"
            Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'TextBox1
            '
            Me.TextBox1.Location = New System.Drawing.Point(93, 28)
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox1.Size = New System.Drawing.Size(223, 21)
            Me.TextBox1.TabIndex = 2
            '
            'RadioButton1
            '
            Me.RadioButton1.Checked = True
            Me.RadioButton1.Location = New System.Drawing.Point(3, 54)
            Me.RadioButton1.Name = "RadioButton1"
            Me.RadioButton1.Size = New System.Drawing.Size(88, 21)
            Me.RadioButton1.TabIndex = 3
            Me.RadioButton1.TabStop = True
            Me.RadioButton1.Text = "文本"
            Me.RadioButton1.UseVisualStyleBackColor = True
            '
            'TextBox2
            '
            Me.TextBox2.Location = New System.Drawing.Point(93, 54)
            Me.TextBox2.Name = "TextBox2"
            Me.TextBox2.Size = New System.Drawing.Size(223, 21)
            Me.TextBox2.TabIndex = 4
            '
            'RadioButton2
            '
            Me.RadioButton2.Location = New System.Drawing.Point(3, 81)
            Me.RadioButton2.Name = "RadioButton2"
            Me.RadioButton2.Size = New System.Drawing.Size(88, 21)
            Me.RadioButton2.TabIndex = 5
            Me.RadioButton2.Text = "文件列表"
            Me.RadioButton2.UseVisualStyleBackColor = True
            '
            'Button1
            '
            Me.Button1.Location = New System.Drawing.Point(93, 79)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(90, 25)
            Me.Button1.TabIndex = 6
            Me.Button1.Text = "选择文件"
            Me.Button1.UseVisualStyleBackColor = True
            '
            'TextBox3
            '
            Me.TextBox3.Location = New System.Drawing.Point(187, 81)
            Me.TextBox3.Name = "TextBox3"
            Me.TextBox3.ReadOnly = True
            Me.TextBox3.Size = New System.Drawing.Size(129, 21)
            Me.TextBox3.TabIndex = 7
            '
            'ComboBox2
            '
            Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ComboBox2.FormattingEnabled = True
            Me.ComboBox2.Items.AddRange(New Object() {"文本文件(每行一条)", "CSV文件(按列)"})
            Me.ComboBox2.Location = New System.Drawing.Point(93, 107)
            Me.ComboBox2.Name = "ComboBox2"
            Me.ComboBox2.Size = New System.Drawing.Size(168, 20)
            Me.ComboBox2.TabIndex = 8
            '
            'NumericUpDown1
            '
            Me.NumericUpDown1.Location = New System.Drawing.Point(265, 107)
            Me.NumericUpDown1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
            Me.NumericUpDown1.Name = "NumericUpDown1"
            Me.NumericUpDown1.Size = New System.Drawing.Size(51, 21)
            Me.NumericUpDown1.TabIndex = 9
            '
            'ListBox1
            '
            Me.ListBox1.IntegralHeight = False
            Me.ListBox1.ItemHeight = 12
            Me.ListBox1.Location = New System.Drawing.Point(93, 133)
            Me.ListBox1.Name = "ListBox1"
            Me.ListBox1.Size = New System.Drawing.Size(223, 145)
            Me.ListBox1.TabIndex = 10
            '
            'RadioButton3
            '
            Me.RadioButton3.Location = New System.Drawing.Point(3, 284)
            Me.RadioButton3.Name = "RadioButton3"
            Me.RadioButton3.Size = New System.Drawing.Size(88, 21)
            Me.RadioButton3.TabIndex = 11
            Me.RadioButton3.Text = "计数器"
            Me.RadioButton3.UseVisualStyleBackColor = True
            '
            'Label3
            '
            Me.Label3.Location = New System.Drawing.Point(93, 284)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(80, 21)
            Me.Label3.TabIndex = 12
            Me.Label3.Text = "位数"
            Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'TextBox5
            '
            Me.TextBox5.Location = New System.Drawing.Point(177, 284)
            Me.TextBox5.Name = "TextBox5"
            Me.TextBox5.Size = New System.Drawing.Size(139, 21)
            Me.TextBox5.TabIndex = 13
            Me.TextBox5.Text = "5"
            '
            'Label4
            '
            Me.Label4.Location = New System.Drawing.Point(93, 310)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(80, 21)
            Me.Label4.TabIndex = 14
            Me.Label4.Text = "步径"
            Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'TextBox6
            '
            Me.TextBox6.Location = New System.Drawing.Point(177, 310)
            Me.TextBox6.Name = "TextBox6"
            Me.TextBox6.Size = New System.Drawing.Size(139, 21)
            Me.TextBox6.TabIndex = 15
            Me.TextBox6.Text = "1"
            '
            'Label5
            '
            Me.Label5.Location = New System.Drawing.Point(93, 336)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(80, 21)
            Me.Label5.TabIndex = 16
            Me.Label5.Text = "初值"
            Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'TextBox7
            '
            Me.TextBox7.Location = New System.Drawing.Point(177, 336)
            Me.TextBox7.Name = "TextBox7"
            Me.TextBox7.Size = New System.Drawing.Size(139, 21)
            Me.TextBox7.TabIndex = 17
            Me.TextBox7.Text = "0"
            '
            'Label2
            '
            Me.Label2.Location = New System.Drawing.Point(3, 363)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(88, 21)
            Me.Label2.TabIndex = 18
            Me.Label2.Text = "结束符"
            Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'TextBox4
            '
            Me.TextBox4.Location = New System.Drawing.Point(93, 363)
            Me.TextBox4.Name = "TextBox4"
            Me.TextBox4.Size = New System.Drawing.Size(223, 21)
            Me.TextBox4.TabIndex = 19
            '
            'OpenFileDialog1
            '
            Me.OpenFileDialog1.Filter = "*.txt;*.csv|*.txt;*.csv|*.*|*.*"
            '
            'AkdRText
            '
            Me.Controls.Add(Me.CheckBox1)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.TextBox1)
            Me.Controls.Add(Me.RadioButton1)
            Me.Controls.Add(Me.TextBox2)
            Me.Controls.Add(Me.RadioButton2)
            Me.Controls.Add(Me.Button1)
            Me.Controls.Add(Me.TextBox3)
            Me.Controls.Add(Me.ComboBox2)
            Me.Controls.Add(Me.NumericUpDown1)
            Me.Controls.Add(Me.ListBox1)
            Me.Controls.Add(Me.RadioButton3)
            Me.Controls.Add(Me.Label3)
            Me.Controls.Add(Me.TextBox5)
            Me.Controls.Add(Me.Label4)
            Me.Controls.Add(Me.TextBox6)
            Me.Controls.Add(Me.Label5)
            Me.Controls.Add(Me.TextBox7)
            Me.Controls.Add(Me.Label2)
            Me.Controls.Add(Me.TextBox4)
            Me.Name = "AkdRText"
            Me.Size = New System.Drawing.Size(321, 389)
            CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
        Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
        Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
        Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
        Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
        Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
        Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
        Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    End Class

End Namespace
