Namespace Global.AkdRTextObj

    ''' <summary>
    ''' Keeps one variable text field whose value comes from fixed text in TextBox2, a list read
    ''' from a file into ListBox1, or a counter in mBit, mWay and mValue; TextType says which, and
    ''' callers step the list with List_Next and the counter with Counter_Next.
    ''' </summary>
    Public Class AkdRText

        ''' <summary>
        ''' Digit count that CounterStr pads to; the Counter* setters keep these three fields and
        ''' TextBox5, TextBox6 and TextBox7 in step.
        ''' </summary>
        Private mBit As Integer = 5         '位数
        Private mWay As Long = 1            '步径
        Private mValue As Long = 0          '当前值

        ''' <summary>
        ''' Message that Counter_Leave shows when a counter box does not hold a whole number.
        ''' </summary>
        Public Property PleaseInput As String = "请输入数字"

        Public Sub New()
            InitializeComponent()
            ' Starts on the first file type, so ExternalFType reads 0 (one entry a line) until it
            ' is changed.
            ComboBox2.SelectedIndex = 0
        End Sub

        '界面文字
        Public WriteOnly Property TextEmable As String
            Set(value As String)
                ' Sets only the caption; the checked state is read and written through TextEnable.
                CheckBox1.Text = value
            End Set
        End Property

        Public WriteOnly Property TextStartStr As String
            Set(value As String)
                Label1.Text = value
            End Set
        End Property

        Public WriteOnly Property TextEndStr As String
            Set(value As String)
                Label2.Text = value
            End Set
        End Property

        Public WriteOnly Property TextTextStr As String
            Set(value As String)
                RadioButton1.Text = value
            End Set
        End Property

        Public WriteOnly Property TextFileStr As String
            Set(value As String)
                RadioButton2.Text = value
            End Set
        End Property

        Public WriteOnly Property TextCounterStr As String
            Set(value As String)
                RadioButton3.Text = value
            End Set
        End Property

        Public WriteOnly Property TextCounterBit As String
            Set(value As String)
                Label3.Text = value
            End Set
        End Property

        Public WriteOnly Property TextCounterWay As String
            Set(value As String)
                Label4.Text = value
            End Set
        End Property

        Public WriteOnly Property TextCounterValue As String
            Set(value As String)
                Label5.Text = value
            End Set
        End Property

        Public WriteOnly Property TextSelectFile As String
            Set(value As String)
                Button1.Text = value
            End Set
        End Property

        '下拉菜单文字随语言变化，保留所选项
        Public Sub ComboBox2_Update(textFile As String, csvFile As String)
            ' Clearing resets the selection to -1, so the index is saved first and restored once
            ' both entries are back; with two items, 0 and 1 stay valid.
            Dim i As Integer = ComboBox2.SelectedIndex
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add(textFile)
            ComboBox2.Items.Add(csvFile)
            ComboBox2.SelectedIndex = i
        End Sub

        '数值
        Public Property TextEnable As Boolean
            Get
                Return CheckBox1.Checked
            End Get
            Set(value As Boolean)
                CheckBox1.Checked = value
            End Set
        End Property

        Public Property TextStart As String
            Get
                Return TextBox1.Text
            End Get
            Set(value As String)
                TextBox1.Text = value
            End Set
        End Property

        Public Property TextEnd As String
            Get
                Return TextBox4.Text
            End Get
            Set(value As String)
                TextBox4.Text = value
            End Set
        End Property

        Public Property TextStr As String
            Get
                Return TextBox2.Text
            End Get
            Set(value As String)
                TextBox2.Text = value
            End Set
        End Property

        '0 文本，1 文件列表，2 计数器
        Public Property TextType As Integer
            Get
                ' RadioButton2 gives 1 and RadioButton3 gives 2; anything else, including none
                ' checked, gives 0.
                If RadioButton2.Checked Then Return 1
                If RadioButton3.Checked Then Return 2
                Return 0
            End Get
            Set(value As Integer)
                ' A value outside 0 to 2 unchecks all three, after which the getter reports 0.
                RadioButton1.Checked = (value = 0)
                RadioButton2.Checked = (value = 1)
                RadioButton3.Checked = (value = 2)
            End Set
        End Property

        Public Property FileName As String
            Get
                Return TextBox3.Text
            End Get
            Set(value As String)
                TextBox3.Text = value
            End Set
        End Property

        '0 文本文件(每行一条)，1 CSV文件(按列)
        Public Property ExternalFType As Integer
            Get
                Return ComboBox2.SelectedIndex
            End Get
            Set(value As Integer)
                ComboBox2.SelectedIndex = value
            End Set
        End Property

        Public Property ExternalFColumn As Integer
            Get
                ' Value is Decimal, and the implicit conversion to Integer rounds; the setter
                ' throws ArgumentOutOfRangeException for a value outside the control's Minimum and
                ' Maximum.
                Return NumericUpDown1.Value
            End Get
            Set(value As Integer)
                NumericUpDown1.Value = value
            End Set
        End Property

        Public Property ListIndex As Integer
            Get
                Return ListBox1.SelectedIndex
            End Get
            Set(value As Integer)
                ' Any index outside the list becomes -1, which clears the selection instead of
                ' letting ListBox throw; for example, 3 on a three-item list gives no selection.
                If value < 0 OrElse value >= ListBox1.Items.Count Then value = -1
                ListBox1.SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property ListSelectItem As String
            Get
                If ListBox1.SelectedIndex < 0 Then Return ""
                Return ListBox1.SelectedItem
            End Get
        End Property

        Public Property CounterBit As Integer
            Get
                Return mBit
            End Get
            Set(value As Integer)
                mBit = value
                TextBox5.Text = value
            End Set
        End Property

        Public Property CounterWay As Long
            Get
                Return mWay
            End Get
            Set(value As Long)
                mWay = value
                TextBox6.Text = value
            End Set
        End Property

        Public Property CounterValue As Long
            Get
                Return mValue
            End Get
            Set(value As Long)
                mValue = value
                TextBox7.Text = value
            End Set
        End Property

        '计数值左补零到位数
        Public ReadOnly Property CounterStr As String
            Get
                ' "D" & mBit builds a format such as D5: 42 gives 00042 and -42 gives -00042,
                ' while 123456 keeps all six digits, because D only pads.
                Return mValue.ToString("D" & mBit)
            End Get
        End Property

        Public Sub Counter_Next()
            ' Goes through CounterValue so TextBox7 shows the result; value 10 with step 5 gives
            ' 15. A sum beyond the Long range throws OverflowException.
            CounterValue = mValue + mWay
        End Sub

        Public Sub List_Next()
            ' Wraps round: on three items, index 2 goes to 0, and no selection (-1) also goes to 0
            ' because -1 is below 2; an empty list keeps -1.
            Dim count As Integer = ListBox1.Items.Count
            If count < 1 Then
                ListBox1.SelectedIndex = -1
            ElseIf ListBox1.SelectedIndex < count - 1 Then
                ListBox1.SelectedIndex = ListBox1.SelectedIndex + 1
            Else
                ListBox1.SelectedIndex = 0
            End If
        End Sub

        '读入列表文件(UTF-8)：type 0 每个非空行，type 1 每行逗号分隔的第 column 列
        Public Sub Load_External_File(file As String, type As Integer, column As Integer)
            ' Emptied first, so a blank name, a missing file or a file with no usable rows all
            ' leave the list empty with nothing selected.
            ListBox1.Items.Clear()
            If file <> "" AndAlso IO.File.Exists(file) Then
                For Each line As String In IO.File.ReadAllLines(file, System.Text.Encoding.UTF8)
                    ' Only zero-length lines are skipped; lines of spaces become entries.
                    If line = "" Then Continue For
                    ' Any type other than 0, including -1 when ComboBox2 has nothing selected,
                    ' takes the comma branch.
                    If type = 0 Then
                        ListBox1.Items.Add(line)
                    Else
                        ' A plain comma split with no quote handling; column counts from 0, so
                        ' a,b,c with column 1 adds b, and rows with too few cells are skipped.
                        Dim cells() As String = line.Split(","c)
                        If column < cells.Length Then ListBox1.Items.Add(cells(column))
                    End If
                Next
            End If
            ' Makes ListSelectItem return the first entry straight after loading.
            If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
        End Sub

        Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                FileName = OpenFileDialog1.FileName
                ' Uses the file type and column shown now, so changing either afterwards takes
                ' effect only on the next load.
                Load_External_File(FileName, ExternalFType, ExternalFColumn)
            End If
        End Sub

        '计数器输入框：空或非数字时提示并恢复原值
        Private Sub Counter_Leave(sender As Object, e As EventArgs) Handles TextBox5.Leave, TextBox6.Leave, TextBox7.Leave
            Dim n As Long
            ' sender is Object, so Text is resolved at run time; TryParse fails on empty text,
            ' non-digits or a number beyond Long, and accepts surrounding spaces and a sign.
            If Not Long.TryParse(sender.Text, n) Then
                MsgBox(PleaseInput)
                ' Takes the stored value that matches the box, so the setter below writes the old
                ' value back.
                n = If(sender Is TextBox5, mBit, If(sender Is TextBox6, mWay, mValue))
            End If
            ' Valid input also goes through the setter, which rewrites the box, so " +007" becomes
            ' "7".
            If sender Is TextBox5 Then
                CounterBit = n
            ElseIf sender Is TextBox6 Then
                CounterWay = n
            Else
                CounterValue = n
            End If
        End Sub

    End Class

End Namespace
