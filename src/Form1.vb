''' <summary>
''' Main window of a remote-control client for a printer, reached over an MSWinsock TCP connection
''' or a serial port. On load it reads its UI strings line by line from a language file, then
''' restores settings from an INI-style .afg file, first copying an embedded default file if none
''' exists. Every data send goes through Button2_Click, whether started by the send button, by
''' Timer2, or by an incoming print-status message. That send joins three AkdRText fields into one
''' string, can add the selected image as a 1-bit bitmap, and frames the result into packets of at
''' most 1024 bytes. AxWinsock1_DataArrival turns printer messages into demoPage, ink levels and a
''' counter, and demoPage decides which commands the buttons may send. SentCount, SentLimit and
''' Button4's ForeColor are state shared by the send path, the SendComplete handler and the status
''' handler.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Chosen transport, True for Winsock and False for the serial port; set to True in Form1_Load
    ''' and then overwritten by the "Way" key of the config file.
    ''' </summary>
    Public isEthernetConn As Boolean
    ''' <summary>
    ''' True while a link is up. Set by AxWinsock1_ConnectEvent and AxWinsock1_CloseEvent for TCP,
    ''' and by Timer1_Tick polling SerialPort1.IsOpen for serial; every send path checks it first.
    ''' </summary>
    Public isDevConned As Boolean

    ''' <summary>
    ''' Page the printer last reported in an RM_UIPAGE message. Buttons 8 to 11, Button3, Button4
    ''' and Demo_Command_Open_File only send a command when it matches the page they expect.
    ''' </summary>
    Public demoPage As PANDA_UIPAGE
    ''' <summary>
    ''' Read by AxWinsock1_SendComplete to choose between the "command sent" message and the
    ''' data-send counting path, so every SendData call sets it just before sending.
    ''' </summary>
    Public sendTypeData As Boolean      '发送类型 True 数据 False 命令
    Dim sendPacksLeft As Long      ' packets of split data sends whose SendComplete counts no print

    ''' <summary>
    ''' Eight ink levels shown in Chart1 against the labels in demoInkStr; Demo_Get_PrintInk_messg
    ''' refills them and zeroes any channel the printer did not report.
    ''' </summary>
    Public demoInk() As Double = New Double(7) {}
    Dim demoInkStr() As String = New String(7) {"P1", "P2", "P3", "P4", "P5", "P6", "P7", "P8"}
    Public demoCounter As Long
    Public demoPrinters As Integer
    ''' <summary>
    ''' Holds the frame most recently built by Demo_Send_Data; it is reallocated with ReDim for each
    ''' packet, so its length is always the length of the packet being sent.
    ''' </summary>
    Public DemoTxBuff() As Byte
    ''' <summary>
    ''' A one-element Char array whose element keeps the default value ChrW(0), so
    ''' TrimEnd(zeroChars) strips trailing NUL padding from received file lists.
    ''' </summary>
    Dim zeroChars(0) As Char

    '喷印次数计数器
    Public SentCount, SentLimit As Long
    '软件配置文件
    Public ConfigFile As String


    ''' <summary>
    ''' Command codes written as the third byte of every command frame built by Demo_Send_Cmd and
    ''' Demo_Send_Cmd_STRPAR.
    ''' </summary>
    Public Enum PANDA_REMOTECMD
        CMD_NULL = 0
        CMD_BACK = 1
        CMD_PRINT = 2
        CMD_PAUSE = 3
        CMD_OPEN = 4
        CMD_FILELIST = 5
        CMD_EDIT = 6
    End Enum
    Public Enum PANDA_MSSG_ERR
        ERR_FILE_NEXIST = 0
    End Enum
    ''' <summary>
    ''' Message type found in the first byte of received data. DataArrival acts on RM_UIPAGE,
    ''' RM_FILE_LIST, RM_OPEN_ACK and RM_DATA_ACK; any other value falls through with no effect.
    ''' </summary>
    Public Enum PANDA_REMOTE_MSSG
        RM_UIPAGE = 0
        RM_CMD_ERR = 1
        RM_FILE_LIST = 2
        RM_OPEN_ACK = 3
        RM_PACK80_ACK = 4
        RM_DATA_ACK = 5
    End Enum
    ''' <summary>
    ''' Page codes carried in the second byte of an RM_UIPAGE message and stored in demoPage.
    ''' </summary>
    Public Enum PANDA_UIPAGE
        PAGE_NULL = 0
        PAGE_PRINT_PAUSE = 1
        PAGE_PRINT = 2
        PAGE_PRINT_COMP = 3     '不会存在
        PAGE_EDIT = 4
        PAGE_MAIN = 5
    End Enum

    ''' <summary>
    ''' Startup sequence: load the translated strings, reset the counters and UI state, draw the
    ''' placeholder preview, then load or create the config file. The config must load last because
    ''' it overrides isEthernetConn and selects the send mode and image list.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初始化界面UI
        Dim MyReader As IO.StreamReader

        ' The index saved by the language menu handlers chooses the file. The files are read as
        ' UTF-16 (Encoding.Unicode), and any index outside 0 to 8 falls to the Arabic file, which
        ' matches the value 9 written by its menu item.
        If My.Settings.language = 0 Then
            MyReader = New IO.StreamReader("language-chinese.txt", System.Text.Encoding.Unicode)
        ElseIf My.Settings.language = 1 Then
            MyReader = New IO.StreamReader("language-english.txt", System.Text.Encoding.Unicode)
        ElseIf My.Settings.language = 2 Then
            MyReader = New IO.StreamReader("language-russian.txt", System.Text.Encoding.Unicode)
        ElseIf My.Settings.language = 3 Then
            MyReader = New IO.StreamReader("language-french.txt", System.Text.Encoding.Unicode)
        ElseIf My.Settings.language = 4 Then
            MyReader = New IO.StreamReader("language-german.txt", System.Text.Encoding.Unicode)
        ElseIf My.Settings.language = 5 Then
            MyReader = New IO.StreamReader("language-spanish.txt", System.Text.Encoding.Unicode)
        ElseIf My.Settings.language = 6 Then
            MyReader = New IO.StreamReader("language-malay.txt", System.Text.Encoding.Unicode)
        ElseIf My.Settings.language = 7 Then
            MyReader = New IO.StreamReader("language-portuguese.txt", System.Text.Encoding.Unicode)
        ElseIf My.Settings.language = 8 Then
            MyReader = New IO.StreamReader("language-ukrainian.txt", System.Text.Encoding.Unicode)
        Else
            MyReader = New IO.StreamReader("language-arabic.txt", System.Text.Encoding.Unicode)
        End If

        ' Every string is positional: each ReadLine feeds the next control or LanguageString field
        ' in a fixed order, so every language file must keep the same line order. Adding or
        ' removing one line shifts every string after it.
        Dim LanguageStr As String = MyReader.ReadLine
        Button1.Text = LanguageStr
        Form2.Text = LanguageStr
        Form2.Button1.Text = LanguageStr
        LanguageString.StrConnectDevice = LanguageStr

        LanguageStr = MyReader.ReadLine
        LanguageString.StrStartRun = LanguageStr
        Button3.Text = LanguageStr
        Button4.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Button2.Text = LanguageStr
        ' ComboBox1 gets three items during loading, here and at the two later Add calls. Their
        ' order gives the SelectedIndex values 0, 1 and 2 that ComboBox1_SelectedIndexChanged and
        ' DataArrival test.
        ComboBox1.Items.Add(LanguageStr)
        LanguageStr = MyReader.ReadLine
        Button12.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextSelectFile = LanguageStr
        AkdRText2.TextSelectFile = LanguageStr
        AkdRText3.TextSelectFile = LanguageStr
        LanguageStr = MyReader.ReadLine
        Button5.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrOpenFile = LanguageStr
        Button11.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Button10.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrPause = LanguageStr
        Button8.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Button9.Text = LanguageStr
        LanguageStr = MyReader.ReadLine         '未连接
        LanguageString.StrNotConnected = LanguageStr
        Label1.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextEmable = LanguageStr
        AkdRText2.TextEmable = LanguageStr
        AkdRText3.TextEmable = LanguageStr
        CheckBox1.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextStartStr = LanguageStr
        AkdRText2.TextStartStr = LanguageStr
        AkdRText3.TextStartStr = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextEndStr = LanguageStr
        AkdRText2.TextEndStr = LanguageStr
        AkdRText3.TextEndStr = LanguageStr
        LanguageStr = MyReader.ReadLine           '标签文本1
        GroupBox2.Text = LanguageStr
        LanguageStr = MyReader.ReadLine           '标签文本2
        GroupBox3.Text = LanguageStr
        LanguageStr = MyReader.ReadLine           '标签文本3
        GroupBox4.Text = LanguageStr
        LanguageStr = MyReader.ReadLine          '文本内容
        AkdRText1.TextTextStr = LanguageStr
        AkdRText2.TextTextStr = LanguageStr
        AkdRText3.TextTextStr = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextFileStr = LanguageStr
        AkdRText2.TextFileStr = LanguageStr
        AkdRText3.TextFileStr = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextCounterStr = LanguageStr         '计数器
        AkdRText2.TextCounterStr = LanguageStr
        AkdRText3.TextCounterStr = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextCounterBit = LanguageStr           '位数
        AkdRText2.TextCounterBit = LanguageStr
        AkdRText3.TextCounterBit = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextCounterWay = LanguageStr            '步径
        AkdRText2.TextCounterWay = LanguageStr
        AkdRText3.TextCounterWay = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.TextCounterValue = LanguageStr      '初值
        AkdRText2.TextCounterValue = LanguageStr
        AkdRText3.TextCounterValue = LanguageStr
        ' Two consecutive lines feed each AkdRText ComboBox2_Update call, so this step consumes
        ' two lines of the file at once.
        LanguageStr = MyReader.ReadLine
        Dim tempLanguageStr As String = MyReader.ReadLine
        AkdRText1.ComboBox2_Update(LanguageStr, tempLanguageStr)
        AkdRText2.ComboBox2_Update(LanguageStr, tempLanguageStr)
        AkdRText3.ComboBox2_Update(LanguageStr, tempLanguageStr)   '下拉菜单，随着不同语言有不同语言
        LanguageStr = MyReader.ReadLine          '图片'
        GroupBox5.Text = LanguageStr
        LanguageStr = MyReader.ReadLine         '消息
        GroupBox6.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        GroupBox9.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Label3.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Label7.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        GroupBox8.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        GroupBox10.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        ComboBox1.Items.Add(LanguageStr)
        LanguageStr = MyReader.ReadLine
        ComboBox1.Items.Add(LanguageStr)
        LanguageStr = MyReader.ReadLine
        Label2.Text = LanguageStr
        LanguageStr = MyReader.ReadLine

        Me.Text = LanguageStr + "V2.3"
        LanguageStr = MyReader.ReadLine          '窗口1
        Form2.GroupBox1.Text = LanguageStr
        LanguageStr = MyReader.ReadLine          '窗口2
        Form2.GroupBox2.Text = LanguageStr
        Form2.ComboBox1.Items.Add(LanguageStr)

        LanguageStr = MyReader.ReadLine          '窗口3
        Form2.GroupBox3.Text = LanguageStr
        Form2.ComboBox1.Items.Add(LanguageStr)
        LanguageStr = MyReader.ReadLine          '窗口4
        Form2.Label1.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Form2.Label2.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Form2.Label3.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Form2.Label4.Text = LanguageStr
        LanguageStr = MyReader.ReadLine          '确认按键
        Form2.Button2.Text = LanguageStr
        LanguageStr = MyReader.ReadLine          '窗体5
        Form3.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        打开OToolStripMenuItem.Text = LanguageStr
        Form3.Button1.Text = LanguageStr

        LanguageStr = MyReader.ReadLine          '数据发送失败！
        LanguageString.StrDataSendFail = LanguageStr
        LanguageStr = MyReader.ReadLine          '数据成功发送
        LanguageString.StrDataSented = LanguageStr
        LanguageStr = MyReader.ReadLine          '设备未连接
        LanguageString.StrDevNotConnect = LanguageStr
        LanguageStr = MyReader.ReadLine          '指令成功发送
        LanguageString.StrCommandSented = LanguageStr
        LanguageStr = MyReader.ReadLine         '喷印状态已收到
        LanguageString.StrInPringting = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrPrintPause = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrStartPrint = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrEditPage = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrMainPage = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrToEditPage = LanguageStr
        LanguageStr = MyReader.ReadLine            '文件打开成功
        LanguageString.StrFileOpenSuccess = LanguageStr
        LanguageStr = MyReader.ReadLine            '数据更新
        LanguageString.StrDataUpdated = LanguageStr
        LanguageStr = MyReader.ReadLine         '断开连接
        LanguageString.StrDisconnectDevice = LanguageStr
        LanguageStr = MyReader.ReadLine            '已连接
        LanguageString.StrConnected = LanguageStr
        LanguageStr = MyReader.ReadLine             '以太网连接已建立
        LanguageString.StrConnectSuceess = LanguageStr
        LanguageStr = MyReader.ReadLine            '以太网连接中断
        LanguageString.StrConnecteDised = LanguageStr
        LanguageStr = MyReader.ReadLine            '断开串口
        LanguageString.StrCloseSerial = LanguageStr
        LanguageStr = MyReader.ReadLine            '已打开
        LanguageString.StrOpened = LanguageStr
        LanguageStr = MyReader.ReadLine            '串口已打开
        LanguageString.StrSerialOpened = LanguageStr
        LanguageStr = MyReader.ReadLine            '已关闭
        LanguageString.StrClosed = LanguageStr
        LanguageStr = MyReader.ReadLine            '串口已关闭
        LanguageString.StrSerialClosed = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrStop = LanguageStr       '停止
        LanguageStr = MyReader.ReadLine
        LanguageString.StrWarning = LanguageStr     '警告！
        LanguageStr = MyReader.ReadLine
        LanguageString.StrWarning1 = LanguageStr    '请先建立喷码机连接！
        LanguageStr = MyReader.ReadLine
        LanguageString.StrWarning2 = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrWarning3 = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrWarning4 = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrWarning5 = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrInfo1 = LanguageStr

        LanguageStr = MyReader.ReadLine
        MenuStrip2.Items(0).Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        MenuStrip2.Items(1).Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        MenuStrip2.Items(2).Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        保存SToolStripMenuItem.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        另存为AToolStripMenuItem.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        退出XToolStripMenuItem.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        复制CToolStripMenuItem.Text = LanguageStr
        ContextMenuStrip1.Items(0).Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        粘贴PToolStripMenuItem.Text = LanguageStr
        ContextMenuStrip1.Items(1).Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        内容CToolStripMenuItem.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrAbout = LanguageStr
        关于AToolStripMenuItem.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        帮助文档ToolStripMenuItem.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        Label8.Text = LanguageStr

        LanguageStr = MyReader.ReadLine
        LanguageString.StrRebootTakeEffect = LanguageStr
        LanguageStr = MyReader.ReadLine
        ' Button12.Text was already set from an earlier line; this later assignment is the one
        ' that stays on screen.
        Button12.Text = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrInputSentTimes = LanguageStr
        LanguageStr = MyReader.ReadLine
        LanguageString.StrNotAVaildNum = LanguageStr
        LanguageStr = MyReader.ReadLine
        AkdRText1.PleaseInput = LanguageStr
        AkdRText2.PleaseInput = LanguageStr
        AkdRText3.PleaseInput = LanguageStr

        ' Once the reader is closed, every LanguageString field used by the message log and
        ' dialogs is filled. That is why the status code below can start printing localized
        ' messages.
        MyReader.Close()

        '初始化
        SentCount = 0             '初始化 0/0
        SentLimit = 0
        Update_SentShow()       '更新显示状态
        ' Selecting the first mode raises SelectedIndexChanged, which shows Panel1 until the
        ' config file picks a different mode.
        ComboBox1.Text = ComboBox1.Items(0).ToString
        isEthernetConn = True   '默认以太网连接
        isDevConned = False
        demoPage = PANDA_UIPAGE.PAGE_NULL '设置主页面
        Panel4.Visible = False
        Panel5.Visible = False
        ' Binds the still-zero ink array so the chart shows eight empty bars before the printer
        ' reports anything.
        Chart1.Series(0).Points.DataBindXY(demoInkStr, demoInk)

        '绘制一个全空的图片
        DrawPicture()

        '配置文件
        ConfigFile = Application.StartupPath() + "\dordato.afg"   '默认路径与应用程序在一起
        ' ConfigFile sits next to the executable. When it exists, its values replace the defaults
        ' set above.
        If IO.File.Exists(ConfigFile) Then
            Load_Config(ConfigFile)
        Else     '写入默认文件
            ' No config yet: copy the embedded resource byte for byte to ConfigFile, then load it
            ' like any other file, so first-run defaults come from the resource and not from code.
            Dim tempStream As System.IO.Stream
            tempStream = Me.GetType().Assembly.GetManifestResourceStream("WindowsApplication1.dordato.afg")
            Dim tempBuff(tempStream.Length - 1) As Byte
            tempStream.Read(tempBuff, 0, tempStream.Length)
            Dim tempFs As New IO.FileStream(ConfigFile, IO.FileMode.OpenOrCreate)
            tempFs.Write(tempBuff, 0, tempStream.Length)
            tempStream.Close()
            tempFs.Close()
            Load_Config(ConfigFile)
        End If

    End Sub

    ''' <summary>
    ''' The label shows the plain count when no limit is set, and "limit/count" otherwise. For
    ''' example, SentLimit 100 with SentCount 37 shows "100/37".
    ''' </summary>
    Private Sub Update_SentShow()
        If SentLimit = 0 Then
            Label5.Text = CStr(SentCount)
        Else
            Label5.Text = CStr(SentLimit) + "/" + CStr(SentCount)
        End If
    End Sub

    ''' <summary>
    ''' Appends one timestamped line to the message log, coloured by Type: 0 error red, 1 success
    ''' green, 2 info blue, 3 warning orange. Type indexes fixed four-element arrays, so it must
    ''' stay in 0 to 3. The return value is always 0.
    ''' </summary>
    Private Function Demo_Rtxt_Print(Type As Integer, Infostr As String) As Integer
        Dim strType(3) As String
        strType(0) = " ERROR: "
        strType(1) = " SUCCESS: "
        strType(2) = " INFO: "
        strType(3) = " WARNING: "
        Dim colorType(3) As Color
        colorType(0) = Color.Red
        colorType(1) = Color.Green
        colorType(2) = Color.Blue
        colorType(3) = Color.Orange
        Dim strTime As String = Format(DateTime.Now, "hh:mm:ss")
        ' The length before appending marks where the new line starts, so only that line is
        ' recoloured and earlier lines keep their colours.
        Dim oldLength As Long = RichTextBox1.TextLength
        RichTextBox1.AppendText(strTime + strType(Type) + Infostr + vbCrLf)
        RichTextBox1.SelectionStart = oldLength      '抽出旧文字长度的文字
        RichTextBox1.SelectionLength = RichTextBox1.TextLength - oldLength
        RichTextBox1.SelectionColor = colorType(Type)
        ' Collapsing the selection to the end before Focus leaves the caret after the last line,
        ' so the log scrolls to show the newest entry.
        RichTextBox1.SelectionStart = RichTextBox1.TextLength
        RichTextBox1.SelectionLength = 0
        '滚动至最下面
        RichTextBox1.Focus()
        Return 0
    End Function

    ''' <summary>
    ''' Builds and sends one print job. Over TCP it makes a framed packet of text alone, of text
    ''' plus a bitmap in one packet, or of a split series of packets. Over serial it writes only the
    ''' raw text bytes, whatever Picture says. Success over TCP is counted later in
    ''' AxWinsock1_SendComplete; success over serial is counted here.
    ''' </summary>
    Private Sub Demo_Send_Data(Text As String, Picture As Boolean)
        '将文本或BMP图片发向喷码机
        Dim BText As Byte()
        Dim LenB As Long
        ' Text travels as GB2312 bytes, so the length fields below count bytes, not characters. A
        ' Chinese character takes two bytes.
        BText = System.Text.Encoding.GetEncoding("gb2312").GetBytes(Text)
        LenB = UBound(BText) - LBound(BText) + 1
        If isDevConned Then
            If isEthernetConn Then
                If Not Picture Then
                    '仅发文字
                    ReDim DemoTxBuff(LenB - 1 + 8)
                    Array.Copy(BText, 0, DemoTxBuff, 8, LenB)
                    DemoTxBuff(0) = 69
                    DemoTxBuff(1) = 84
                    DemoTxBuff(2) = &H1
                    DemoTxBuff(3) = 0
                    DemoTxBuff(4) = 0
                    DemoTxBuff(5) = 0
                    DemoTxBuff(6) = LenB \ 256
                    DemoTxBuff(7) = LenB Mod 256
                    sendTypeData = True
                    AxWinsock1.SendData(DemoTxBuff)
                    Exit Sub
                End If

                Dim j, i As Integer
                Dim LenB3 As Long
                Dim intPicWidth, intPicHeight As Long
                ' The image sent is PictureBox3's, which is the scaled copy made by DrawPicture2,
                ' not the original file.
                intPicWidth = PictureBox3.Image.Width : intPicHeight = PictureBox3.Image.Height
                '处理图片数据
                LenB3 = intPicWidth * intPicHeight \ 8
                If intPicWidth * intPicHeight Mod 8 <> 0 Then LenB3 = LenB3 + 1
                Dim ImgByte As Byte
                Dim ImgData(LenB3 - 1) As Byte
                Dim x As Bitmap
                x = New Bitmap(PictureBox3.Image)
                Dim rgb As Color
                Dim Avg As Long
                Dim r, g, b As Long
                ' Pixels are numbered row by row as y*width+x. Pixel n sets bit (n Mod 8) of byte
                ' (n \ 8), least significant bit first. For example, pixel (9,0) is bit 1 of byte
                ' 1.
                For i = 0 To intPicHeight - 1
                    For j = 0 To intPicWidth - 1
                        rgb = x.GetPixel(j, i)
                        r = rgb.R : g = rgb.G : b = rgb.B
                        ' Weighted grey value, with weights that add up to 256 so the result stays
                        ' in 0 to 255. Pure white gives 255 and stays clear; black gives 0. Any
                        ' pixel darker than 128 sets its bit.
                        Avg = (r * 76 + g * 150 + b * 30) \ 256
                        If Avg < 128 Then
                            ImgByte = ImgData((i * intPicWidth + j) \ 8)
                            ImgByte = ImgByte Or (1 << ((i * intPicWidth + j) Mod 8))
                            ImgData((i * intPicWidth + j) \ 8) = ImgByte
                        End If
                    Next
                Next
                x.Dispose()
                ' Text, bitmap and the 16 header bytes fit in one 1024-byte packet. For example, 4
                ' text bytes plus 625 image bytes plus 16 is 645 bytes.
                If LenB + LenB3 + 16 <= 1024 Then
                    ReDim DemoTxBuff(LenB + LenB3 + 16 - 1)
                    DemoTxBuff(0) = 69
                    DemoTxBuff(1) = 84
                    DemoTxBuff(2) = &H1
                    DemoTxBuff(3) = 0
                    ' Byte 4 set to 1 marks that image data follows the text.
                    DemoTxBuff(4) = 1
                    DemoTxBuff(5) = 0
                    DemoTxBuff(6) = LenB \ 256
                    DemoTxBuff(7) = LenB Mod 256
                    Array.Copy(BText, 0, DemoTxBuff, 8, LenB)
                    ' After the text comes an 8-byte image header: four zero bytes, then width and
                    ' height as two bytes each, high byte first. The bitmap starts at offset
                    ' 16+LenB.
                    DemoTxBuff(8 + LenB) = 0
                    DemoTxBuff(9 + LenB) = 0
                    DemoTxBuff(10 + LenB) = 0
                    DemoTxBuff(11 + LenB) = 0
                    DemoTxBuff(12 + LenB) = intPicWidth \ 256
                    DemoTxBuff(13 + LenB) = intPicWidth Mod 256
                    DemoTxBuff(14 + LenB) = intPicHeight \ 256
                    DemoTxBuff(15 + LenB) = intPicHeight Mod 256
                    Array.Copy(ImgData, 0, DemoTxBuff, 16 + LenB, LenB3)
                    sendTypeData = True
                    AxWinsock1.SendData(DemoTxBuff)
                    Exit Sub
                End If

                '超出1024字节，分包发送
                Dim LenB_First, LenB_Rest As Long
                Dim PackNum As Long
                ' The first packet carries the full header plus as many bitmap bytes as fit, and
                ' later packets carry up to 1020 bytes each. For example, a 200 x 100 image is
                ' 2500 bytes; with 4 text bytes the first packet holds 1004, leaving 1496, which
                ' makes 1 + 1 + 1 = 3 packets of 1004, 1020 and 476 image bytes.
                LenB_First = 1024 - (LenB + 16) : LenB_Rest = LenB3 - LenB_First
                PackNum = 1
                PackNum = PackNum + LenB_Rest \ 1020
                If LenB_Rest Mod 1020 <> 0 Then PackNum = PackNum + 1

                ReDim DemoTxBuff(1023)
                DemoTxBuff(0) = 69
                DemoTxBuff(1) = 84
                ' In a split send, byte 2 holds the total packet count and byte 3 the packet
                ' index, starting at 0 for this first packet.
                DemoTxBuff(2) = PackNum
                DemoTxBuff(3) = 0
                DemoTxBuff(4) = 1
                DemoTxBuff(5) = 0
                DemoTxBuff(6) = LenB \ 256
                DemoTxBuff(7) = LenB Mod 256
                Array.Copy(BText, 0, DemoTxBuff, 8, LenB)
                DemoTxBuff(8 + LenB) = 0
                DemoTxBuff(9 + LenB) = 0
                DemoTxBuff(10 + LenB) = 0
                DemoTxBuff(11 + LenB) = 0
                DemoTxBuff(12 + LenB) = intPicWidth \ 256
                DemoTxBuff(13 + LenB) = intPicWidth Mod 256
                DemoTxBuff(14 + LenB) = intPicHeight \ 256
                DemoTxBuff(15 + LenB) = intPicHeight Mod 256
                Array.Copy(ImgData, 0, DemoTxBuff, 16 + LenB, LenB_First)
                sendTypeData = True
                ' Adds the packets after the first to sendPacksLeft, so SendComplete swallows
                ' their completions and counts the job once, on the last completion.
                sendPacksLeft = sendPacksLeft + PackNum - 1
                AxWinsock1.SendData(DemoTxBuff)

                Dim SentStamp As Long
                LenB3 = LenB3 - LenB_First
                SentStamp = LenB_First

                Dim TempPackLen As Long
                ' Each follow-up packet has a 4-byte header (two marker bytes, packet count, index
                ' 1 upward) and the next slice of ImgData. SentStamp tracks the read offset and
                ' LenB3 the bytes still to send.
                For i = 0 To PackNum - 2
                    If LenB3 > 1020 Then
                        TempPackLen = 1020
                    Else
                        TempPackLen = LenB3
                    End If
                    ReDim DemoTxBuff(TempPackLen - 1 + 4)            '2019-7-17修改
                    DemoTxBuff(0) = 69
                    DemoTxBuff(1) = 84
                    DemoTxBuff(2) = PackNum
                    ' The index is written into a single byte, as is PackNum in byte 2.
                    DemoTxBuff(3) = i + 1
                    Array.Copy(ImgData, SentStamp, DemoTxBuff, 4, TempPackLen)
                    sendTypeData = True
                    AxWinsock1.SendData(DemoTxBuff)
                    LenB3 = LenB3 - TempPackLen
                    SentStamp = SentStamp + TempPackLen
                Next

            Else
                ' Serial frames have no header and carry no image; the whole text buffer goes out
                ' in a single Write.
                Try
                    SerialPort1.Write(BText, 0, LenB)
                Catch ex As Exception
                    Demo_Rtxt_Print(0, LanguageString.StrDataSendFail)
                    Exit Sub
                End Try

                Demo_Rtxt_Print(2, LanguageString.StrDataSented)
                ' The serial write finishes synchronously and has no completion event, so the send
                ' is counted here and not in AxWinsock1_SendComplete.
                SentCount = SentCount + 1
                Update_SentShow()
            End If
        Else
            Demo_Rtxt_Print(0, LanguageString.StrDevNotConnect)
        End If
    End Sub

    ''' <summary>
    ''' A command frame is three bytes: two marker bytes and the command code. It is sent only on a
    ''' live TCP link; on serial or when disconnected the call does nothing.
    ''' </summary>
    Private Sub Demo_Send_Cmd(CMD As PANDA_REMOTECMD)
        If isDevConned And isEthernetConn Then
            Dim DemoTxCmd(2) As Byte
            DemoTxCmd(0) = 69
            DemoTxCmd(1) = 67
            DemoTxCmd(2) = CMD
            sendTypeData = False
            AxWinsock1.SendData(DemoTxCmd)
        End If
    End Sub

    ''' <summary>
    ''' Same frame as Demo_Send_Cmd with a GB2312 parameter appended and no length field. The
    ''' receiver therefore takes everything after the third byte as the parameter. For example,
    ''' "a.txt" gives an 8-byte frame.
    ''' </summary>
    Private Sub Demo_Send_Cmd_STRPAR(CMD As PANDA_REMOTECMD, par As String)
        If isDevConned And isEthernetConn Then
            Dim BText As Byte()
            Dim LenB As Long
            BText = System.Text.Encoding.GetEncoding("gb2312").GetBytes(par)
            LenB = UBound(BText) - LBound(BText) + 1
            Dim DemoTxCmd(LenB + 2) As Byte
            DemoTxCmd(0) = 69
            DemoTxCmd(1) = 67
            DemoTxCmd(2) = CMD
            Array.Copy(BText, 0, DemoTxCmd, 3, LenB)
            sendTypeData = False
            AxWinsock1.SendData(DemoTxCmd)
        End If
    End Sub

    ''' <summary>
    ''' Parses a status message of at least 26 bytes. Bytes 2 to 17 hold up to eight 16-bit ink
    ''' values, low byte first, and byte 25 holds the channel count. Bytes 18 to 24 hold a 7-byte
    ''' counter, low byte first. Afterwards it decides whether the status-driven send loop pauses
    ''' the printer or sends the next job.
    ''' </summary>
    Private Sub Demo_Get_PrintInk_messg(data() As Byte)

        Dim j As Integer        '更新墨水
        Dim Demo1 As UInteger
        Dim temp As Integer
        If data Is Nothing OrElse data.Length < 26 Then Exit Sub
        temp = data(25)
        ' Caps the reported channel count at eight, the size of demoInk, so a larger count cannot
        ' index past the array.
        If temp > demoInk.Length Then temp = demoInk.Length
        For j = 0 To temp - 1
            ' Channel j is data(2+2j)+256*data(3+2j), divided by 100. For example, bytes 10h and
            ' 27h give 2710h = 10000, which is shown as 100.
            Demo1 = data(3 + (j * 2))
            Demo1 *= 256
            Demo1 += data(2 + (j * 2))
            demoInk(j) = Demo1
            demoInk(j) = demoInk(j) / 100
        Next
        ' Channels beyond the reported count are zeroed so stale values from an earlier message do
        ' not stay on the chart.
        For j = temp To 7
            demoInk(j) = 0
        Next
        Chart1.Series(0).Points.DataBindXY(demoInkStr, demoInk)

        ' Rebuilds the counter from byte 24 down to byte 18: each step multiplies by 256 and adds
        ' the next lower byte, so byte 18 is the least significant.
        Dim temp2 As ULong       '更新计数器
        temp2 = data(24)
        temp2 *= 256
        temp2 += data(23)
        temp2 *= 256
        temp2 += data(22)
        temp2 *= 256
        temp2 += data(21)
        temp2 *= 256
        temp2 += data(20)
        temp2 *= 256
        temp2 += data(19)
        temp2 *= 256
        temp2 += data(18)
        Label4.Text = CStr(temp2)

        ' A positive SentLimit stops the job: once SentCount reaches it and the printer is
        ' printing, a pause command is sent. A limit of 0 (or below) never pauses.
        If SentCount >= SentLimit And SentLimit > 0 Then             '是否到达喷印次数
            If demoPage = PANDA_UIPAGE.PAGE_PRINT Then
                Demo_Send_Cmd(PANDA_REMOTECMD.CMD_PAUSE)
            End If
        Else
            ' While status mode is running (red Button4), each status message below the limit
            ' triggers the next send at once. This paces the sends by the printer's own reports
            ' instead of a timer.
            If Button4.ForeColor = Color.Red Then             '正在喷印时加速收到喷印状态
                Button2_Click(Me, New EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Connect opens Form2 as a dialog. Disconnect first stops any automatic sending, then closes
    ''' the active link. For TCP, Timer1_Tick sees the closed socket state afterwards and runs the
    ''' close handler.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If isDevConned = False Then
            Form2.ShowDialog()
            Form2.TopMost = True
        Else
            If isEthernetConn Then
                Demo_Stop_Auto_Send()
                AxWinsock1.Close()
            Else
                If SerialPort1.IsOpen Then
                    Demo_Stop_Auto_Send()
                    SerialPort1.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the settings panel for the chosen send mode. Index 1 is the Timer2 mode and index 2
    ''' the status-driven mode, matching the tests in AxWinsock1_DataArrival.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex = 0 Then
            Panel1.Visible = True
            Panel2.Visible = False
            Panel3.Visible = False
        ElseIf ComboBox1.SelectedIndex = 1 Then
            Panel1.Visible = False
            Panel2.Visible = True
            Panel3.Visible = False
        Else
            Panel1.Visible = False
            Panel2.Visible = False
            Panel3.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Builds and sends one job, and is the single send path shared by the button, Timer2_Tick,
    ''' Button4_Click and the status handlers. Each enabled field adds its start text, its content
    ''' and its end text, in field order 1, 2, 3.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim TempStr As String
        TempStr = ""
        ' List and counter fields advance right after their value is used, so each send takes the
        ' next list item or counter value even if the send itself fails.
        If AkdRText1.TextEnable Then        '如果启用文本1
            TempStr = TempStr + AkdRText1.TextStart
            If AkdRText1.TextType = 0 Then            '如果是文本
                TempStr = TempStr + AkdRText1.TextStr
            ElseIf AkdRText1.TextType = 1 Then              '如果是文件列表
                TempStr = TempStr + AkdRText1.ListSelectItem
                AkdRText1.List_Next()     '跳转下一个文件列表
            ElseIf AkdRText1.TextType = 2 Then            '如果是计数器
                TempStr = TempStr + AkdRText1.CounterStr
                AkdRText1.Counter_Next()        '跳转下一个计数
            End If
            TempStr = TempStr + AkdRText1.TextEnd
        End If

        If AkdRText2.TextEnable Then        '如果启用文本2
            TempStr = TempStr + AkdRText2.TextStart
            If AkdRText2.TextType = 0 Then            '如果是文本
                TempStr = TempStr + AkdRText2.TextStr
            ElseIf AkdRText2.TextType = 1 Then              '如果是文件列表
                TempStr = TempStr + AkdRText2.ListSelectItem
                AkdRText2.List_Next()     '跳转下一个文件列表
            ElseIf AkdRText2.TextType = 2 Then            '如果是计数器
                TempStr = TempStr + AkdRText2.CounterStr
                AkdRText2.Counter_Next()        '跳转下一个计数
            End If
            TempStr = TempStr + AkdRText2.TextEnd
        End If
        If AkdRText3.TextEnable Then        '如果启用文本3
            TempStr = TempStr + AkdRText3.TextStart
            If AkdRText3.TextType = 0 Then            '如果是文本
                TempStr = TempStr + AkdRText3.TextStr
            ElseIf AkdRText3.TextType = 1 Then              '如果是文件列表
                TempStr = TempStr + AkdRText3.ListSelectItem
                AkdRText3.List_Next()     '跳转下一个文件列表
            ElseIf AkdRText3.TextType = 2 Then            '如果是计数器
                TempStr = TempStr + AkdRText3.CounterStr
                AkdRText3.Counter_Next()        '跳转下一个计数
            End If
            TempStr = TempStr + AkdRText3.TextEnd
        End If

        If CheckBox1.Checked Then
            ' After an image send, the list moves to the next image and wraps to the first. The
            ' SelectedIndexChanged handler then reloads PictureBox3, so the following send uses
            ' the new image.
            Demo_Send_Data(TempStr, True)
            '更换图片
            If ListBox1.Items.Count < 1 Then
                ListBox1.SelectedIndex = -1
            Else
                If ListBox1.SelectedIndex < ListBox1.Items.Count - 1 Then
                    ListBox1.SelectedIndex = ListBox1.SelectedIndex + 1
                Else
                    ListBox1.SelectedIndex = 0
                End If
            End If
        Else
            Demo_Send_Data(TempStr, False)
        End If
    End Sub

    ''' <summary>
    ''' Link test: fills 64 KiB with random bytes, logs a 32-bit additive checksum of each 1 KiB
    ''' block as eight hex digits, then sends the 64 blocks in order. The receiver can compare its
    ''' own sums with the log.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If isDevConned And isEthernetConn Then
            Dim BufferA(65535) As Byte
            Dim n, m As Long
            Dim ck As UInteger

            Dim rd As New Random()
            ' Random.Next(255) returns values from 0 to 254, so the byte 255 never appears in the
            ' test data.
            n = 0
            Do
                BufferA(n) = rd.Next(255)
                n = n + 1
            Loop While n <= 65535
            Dim Buffer1k(1023) As Byte
            n = 0
            Do
                Array.Copy(BufferA, n * 1024, Buffer1k, 0, 1024)
                ck = 0
                For m = 0 To 1023
                    ck = ck + Buffer1k(m)
                Next
                ' Left("00000000"+Hex(ck),8) pads the sum to eight digits. For example, a sum of
                ' 1A2B becomes 00001A2B.
                RichTextBox1.Text = RichTextBox1.Text + "CRC = " + Strings.Right("00000000" + Hex(ck), 8) + vbCrLf
                n = n + 1
            Loop While n <= 63

            n = 0
            Do
                Array.Copy(BufferA, n * 1024, Buffer1k, 0, 1024)
                AxWinsock1.SendData(Buffer1k)
                n = n + 1
            Loop While n <= 63
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
    End Sub

    ''' <summary>
    ''' Fires once for each completed SendData. Only data sends raise the count, a split picture
    ''' send once, at its last packet.
    ''' </summary>
    Private Sub AxWinsock1_SendComplete(sender As Object, e As EventArgs) Handles AxWinsock1.SendComplete
        If Not sendTypeData Then
            Demo_Rtxt_Print(2, LanguageString.StrCommandSented)
        ElseIf sendPacksLeft > 0 Then
            sendPacksLeft = sendPacksLeft - 1
        Else
            Demo_Rtxt_Print(2, LanguageString.StrDataSented)
            SentCount = SentCount + 1
            Update_SentShow()       '更新显示
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the message type in byte 0. A page report updates demoPage and the page
    ''' controls, and can start or stop automatic sending. Other types log a result or open the file
    ''' list dialog.
    ''' </summary>
    Private Sub AxWinsock1_DataArrival(sender As Object, e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles AxWinsock1.DataArrival
        Dim temp() As Byte
        AxWinsock1.GetData(temp)
        If temp Is Nothing OrElse temp.Length < 1 Then Exit Sub
        If temp(0) = PANDA_REMOTE_MSSG.RM_UIPAGE Then        '喷印机状态
            If temp.Length < 2 Then Exit Sub
            If temp(1) = PANDA_UIPAGE.PAGE_PRINT Then
                demoPage = PANDA_UIPAGE.PAGE_PRINT
                Label3.Text = LanguageString.StrInPringting
                Label3.ForeColor = Color.Red
                Panel4.Visible = True
                Panel5.Visible = False
                Button8.Text = LanguageString.StrPause
                ' The count restarts when printing starts, before the ink message is parsed. That
                ' way the limit check inside Demo_Get_PrintInk_messg does not pause at once on a
                ' count left from the previous job.
                SentCount = 0
                Update_SentShow()
                Demo_Get_PrintInk_messg(temp)
                ' Entering print mode starts automatic sending for the selected mode. Timer2 is
                ' started only if it is idle, and Button4_Click is used only while Button4 is
                ' still green, so it sends the first job only once.
                If ComboBox1.SelectedIndex = 1 Then
                    If Timer2.Enabled Then

                    Else
                        Button3_Click(Me, New EventArgs())
                    End If
                ElseIf ComboBox1.SelectedIndex = 2 Then
                    If Button4.ForeColor = Color.Green Then
                        Button4_Click(Me, New EventArgs())
                    End If
                End If
                Exit Sub
            ElseIf temp(1) = PANDA_UIPAGE.PAGE_PRINT_COMP Then
                demoPage = PANDA_UIPAGE.PAGE_PRINT
                Demo_Get_PrintInk_messg(temp)
                Exit Sub
            ElseIf temp(1) = PANDA_UIPAGE.PAGE_PRINT_PAUSE Then
                demoPage = PANDA_UIPAGE.PAGE_PRINT_PAUSE
                Label3.Text = LanguageString.StrPrintPause
                Label3.ForeColor = Color.Red
                Panel4.Visible = True
                Panel5.Visible = False
                Button8.Text = LanguageString.StrStartPrint
                Timer2.Enabled = False
                Demo_Stop_Auto_Send()
                Exit Sub
            ElseIf temp(1) = PANDA_UIPAGE.PAGE_EDIT Then
                demoPage = PANDA_UIPAGE.PAGE_EDIT
                Label3.Text = LanguageString.StrEditPage
                Label3.ForeColor = Color.Red
                Panel4.Visible = False
                Panel5.Visible = True
                Button11.Text = LanguageString.StrOpenFile
                Timer2.Enabled = False
                Demo_Stop_Auto_Send()
                Exit Sub
            ElseIf temp(1) = PANDA_UIPAGE.PAGE_MAIN Then
                demoPage = PANDA_UIPAGE.PAGE_MAIN
                Label3.Text = LanguageString.StrMainPage
                Label3.ForeColor = Color.Red
                Panel4.Visible = False
                Panel5.Visible = True
                Button11.Text = LanguageString.StrToEditPage
                Timer2.Enabled = False
                Demo_Stop_Auto_Send()
                Exit Sub
            End If
        ElseIf temp(0) = PANDA_REMOTE_MSSG.RM_FILE_LIST Then       '文件列表
            Dim TempStr As String
            ' The file list is the text after the type byte: Length-1 bytes decoded as GB2312 with
            ' trailing NULs removed. The dialog is modal, so it opens only after the string has
            ' been handed to Form3.
            TempStr = System.Text.Encoding.GetEncoding("gb2312").GetString(temp, 1, UBound(temp) - LBound(temp)).TrimEnd(zeroChars)
            Form3.SetListData(TempStr)
            Form3.ShowDialog()
            Exit Sub
        ElseIf temp(0) = PANDA_REMOTE_MSSG.RM_OPEN_ACK Then
            Demo_Rtxt_Print(1, LanguageString.StrFileOpenSuccess)
            Exit Sub
        ElseIf temp(0) = PANDA_REMOTE_MSSG.RM_DATA_ACK Then
            Demo_Rtxt_Print(1, LanguageString.StrDataUpdated)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Marks the TCP link as up and shows the remote host and port. Sends are refused until
    ''' isDevConned becomes True here.
    ''' </summary>
    Private Sub AxWinsock1_ConnectEvent(sender As Object, e As EventArgs) Handles AxWinsock1.ConnectEvent
        Button1.Text = LanguageString.StrDisconnectDevice
        Label1.Text = LanguageString.StrConnected
        Label10.Text = AxWinsock1.RemoteHost + "-" + CStr(AxWinsock1.RemotePort)
        Label1.BackColor = Color.FromArgb(0, 255, 0)
        isDevConned = True
        Demo_Rtxt_Print(1, LanguageString.StrConnectSuceess)
    End Sub

    ''' <summary>
    ''' Resets the connection UI and stops both automatic modes. Timer1_Tick also calls this when it
    ''' sees the socket state change to closed.
    ''' </summary>
    Private Sub AxWinsock1_CloseEvent(sender As Object, e As EventArgs) Handles AxWinsock1.CloseEvent
        Button1.Text = LanguageString.StrConnectDevice
        Label1.Text = LanguageString.StrNotConnected
        Label1.BackColor = Color.FromArgb(255, 255, 255)
        isDevConned = False
        Demo_Rtxt_Print(3, LanguageString.StrConnecteDised)
        Demo_Stop_Auto_Send()
    End Sub

    ''' <summary>
    ''' Polls the link state. For Winsock, the last state seen is kept in AxWinsock1.Tag, so only a
    ''' change of state acts, and only the closed state does anything. For serial, changes of IsOpen
    ''' drive the same open and closed UI updates that the socket events do.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If isEthernetConn Then        '以太网连接状态
            If AxWinsock1.Tag <> AxWinsock1.CtlState Then
                AxWinsock1.Tag = AxWinsock1.CtlState
                Select Case AxWinsock1.CtlState
                    Case MSWinsockLib.StateConstants.sckClosed
                        AxWinsock1_CloseEvent(Me, New EventArgs())
                    Case MSWinsockLib.StateConstants.sckOpen
                    Case MSWinsockLib.StateConstants.sckListening
                    Case MSWinsockLib.StateConstants.sckConnectionPending
                    Case MSWinsockLib.StateConstants.sckResolvingHost
                    Case MSWinsockLib.StateConstants.sckHostResolved
                    Case MSWinsockLib.StateConstants.sckConnecting
                    Case MSWinsockLib.StateConstants.sckConnected
                    Case MSWinsockLib.StateConstants.sckClosing
                    Case MSWinsockLib.StateConstants.sckError
                End Select
            End If
        Else
            ' isDevConned is the edge detector here, so the open and closed messages are logged
            ' once per change, not on every tick.
            If SerialPort1.IsOpen Then
                If Not isDevConned Then
                    Button1.Text = LanguageString.StrCloseSerial
                    Label1.Text = LanguageString.StrOpened
                    Label10.Text = SerialPort1.PortName + "-" + CStr(SerialPort1.BaudRate)
                    Label1.BackColor = Color.FromArgb(0, 255, 0)
                    isDevConned = True
                    Demo_Rtxt_Print(1, LanguageString.StrSerialOpened)
                End If
            Else
                If isDevConned Then
                    Button1.Text = LanguageString.StrConnectDevice
                    Label1.Text = LanguageString.StrClosed
                    Label1.BackColor = Color.FromArgb(255, 255, 255)
                    isDevConned = False
                    Demo_Rtxt_Print(3, LanguageString.StrSerialClosed)
                    Demo_Stop_Auto_Send()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One button toggles pause and resume. Its label is set by DataArrival to match the page, and
    ''' the page itself changes only when the printer reports back.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If demoPage = PANDA_UIPAGE.PAGE_PRINT Then
            Demo_Send_Cmd(PANDA_REMOTECMD.CMD_PAUSE)
        ElseIf demoPage = PANDA_UIPAGE.PAGE_PRINT_PAUSE Then
            Demo_Send_Cmd(PANDA_REMOTECMD.CMD_PRINT)
        End If
    End Sub

    ''' <summary>
    ''' Leaves printing back to the page before it, allowed only from the printing or paused pages.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        If demoPage = PANDA_UIPAGE.PAGE_PRINT Or demoPage = PANDA_UIPAGE.PAGE_PRINT_PAUSE Then
            Demo_Send_Cmd(PANDA_REMOTECMD.CMD_BACK)
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If demoPage = PANDA_UIPAGE.PAGE_EDIT Or demoPage = PANDA_UIPAGE.PAGE_MAIN Then
            Demo_Send_Cmd(PANDA_REMOTECMD.CMD_PRINT)
        End If
    End Sub

    ''' <summary>
    ''' On the edit page this asks for the file list, answered by an RM_FILE_LIST message. On the
    ''' main page it asks the printer to switch to the edit page, whose report changes this button's
    ''' label.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        If demoPage = PANDA_UIPAGE.PAGE_EDIT Then
            Demo_Send_Cmd(PANDA_REMOTECMD.CMD_FILELIST)
        ElseIf demoPage = PANDA_UIPAGE.PAGE_MAIN Then
            Demo_Send_Cmd(PANDA_REMOTECMD.CMD_EDIT)
        End If
    End Sub

    ''' <summary>
    ''' Called from Form3 after the user picks a file. It sends the name only while the printer is
    ''' on the edit page.
    ''' </summary>
    Public Sub Demo_Command_Open_File(file As String) '外部窗体调用发送指令
        If demoPage = PANDA_UIPAGE.PAGE_EDIT Then
            Demo_Send_Cmd_STRPAR(PANDA_REMOTECMD.CMD_OPEN, file)
        End If
    End Sub

    ''' <summary>
    ''' Resets both automatic modes to idle. Button4's green ForeColor is the idle flag that
    ''' Button4_Click, DataArrival and Demo_Get_PrintInk_messg test, so it must be restored here.
    ''' </summary>
    Private Sub Demo_Stop_Auto_Send()
        Timer2.Enabled = False
        Button3.Text = LanguageString.StrStartRun
        Button3.ForeColor = Color.Green
        NumericUpDown1.Enabled = True
        ComboBox1.Enabled = True
        Button4.Text = LanguageString.StrStartRun
        Button4.ForeColor = Color.Green
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Not Timer2.Enabled Then
            ' Timer mode needs either a TCP link with the printer already printing, or any open
            ' serial port. Serial has no page reports, so demoPage is not checked there.
            If (demoPage = PANDA_UIPAGE.PAGE_PRINT And isDevConned And isEthernetConn) Or ((Not isEthernetConn) And isDevConned) Then
                Timer2.Interval = NumericUpDown1.Value
                Timer2.Enabled = True
                Button3.Text = LanguageString.StrStop
                Button3.ForeColor = Color.Red
                NumericUpDown1.Enabled = False
                ComboBox1.Enabled = False
            Else
                MsgBox(LanguageString.StrWarning1, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
            End If
        Else
            Demo_Stop_Auto_Send()
        End If
    End Sub

    ''' <summary>
    ''' Each tick sends one job. The interval comes from NumericUpDown1, read as milliseconds when
    ''' the timer starts, which is why that control is locked while running.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Button2_Click(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Status mode needs TCP and the printing page, since it relies on the printer's status
    ''' messages. Starting it sends the first job at once; later jobs follow the status reports.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Button4.ForeColor = Color.Green Then
            If demoPage = PANDA_UIPAGE.PAGE_PRINT And isDevConned And isEthernetConn Then
                Button4.ForeColor = Color.Red
                Button4.Text = LanguageString.StrStop
                ComboBox1.Enabled = False
                Button2_Click(Me, New EventArgs()) '发送第一个状态数据
            Else
                If Not isEthernetConn Then
                    MsgBox(LanguageString.StrWarning2, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
                Else
                    MsgBox(LanguageString.StrWarning3, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
                End If

            End If
        Else
            Demo_Stop_Auto_Send()
        End If
    End Sub

    Private Sub 关于AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 关于AToolStripMenuItem.Click
        MsgBox(LanguageString.StrInfo1, MsgBoxStyle.Information, LanguageString.StrAbout)
    End Sub

    ''' <summary>
    ''' Empties the message log.
    ''' </summary>
    Private Sub 清除消息ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 清除消息ToolStripMenuItem.Click
        RichTextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' The clipboard is cleared first, so an empty log leaves the clipboard empty instead of
    ''' keeping older contents.
    ''' </summary>
    Private Sub 复制消息ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制消息ToolStripMenuItem.Click
        Clipboard.Clear()
        If RichTextBox1.Text <> "" Then
            Clipboard.SetText(RichTextBox1.Text)
        End If
    End Sub

    Private Sub 复制CToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制CToolStripMenuItem.Click
        Clipboard.Clear()
        If RichTextBox1.Text <> "" Then
            Clipboard.SetText(RichTextBox1.Text)
        End If
    End Sub

    ''' <summary>
    ''' Empties the message log, the same action as 清除消息ToolStripMenuItem_Click.
    ''' </summary>
    Private Sub 粘贴PToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 粘贴PToolStripMenuItem.Click
        RichTextBox1.Text = ""
    End Sub

    Private Sub 退出XToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 退出XToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for the print limit until it parses as an integer. An empty answer or Cancel returns an
    ''' empty string, which equals Nothing in a VB string comparison, so the old limit is kept.
    ''' Entering 0 removes the limit.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim Strtmep As String
        Dim numtemp As Long
        Do
            Strtmep = InputBox(LanguageString.StrInputSentTimes, LanguageString.StrInputSentTimes, CStr(SentLimit))
            If Strtmep = Nothing Then Exit Sub
            Try
                numtemp = Integer.Parse(Strtmep)
            Catch ex As Exception
                MessageBox.Show(LanguageString.StrNotAVaildNum)
                Continue Do
            End Try
            Exit Do
        Loop
        SentLimit = numtemp
        Update_SentShow()
    End Sub

    ''' <summary>
    ''' Fills ListBox1 with the image names in PathName and selects the first, which loads it
    ''' through SelectedIndexChanged. Label6 keeps the folder path, which that handler and
    ''' Save_Config read back later.
    ''' </summary>
    Private Sub Load_Images(PathName As String)
        If Len(PathName) = 0 Then
            ListBox1.Items.Clear()
            Return
        End If
        Label6.Text = PathName                      '更新路径显示
        Dim dir As IO.DirectoryInfo = New IO.DirectoryInfo(PathName)
        Dim filear() As IO.FileInfo = dir.GetFiles()
        Dim i As Long
        Dim num As Integer
        num = UBound(filear) - LBound(filear) + 1

        ListBox1.Items.Clear()
        For i = 0 To num - 1                   '载入所有图片到列表中
            ' Only lower-case extensions match, because EndsWith compares case-sensitively, so a
            ' file ending ".JPG" is left out.
            If filear(i).Name.EndsWith(".jpg") Or filear(i).Name.EndsWith(".jpeg") Or filear(i).Name.EndsWith(".bmp") Or filear(i).Name.EndsWith(".png") Then
                ListBox1.Items.Add(filear(i).Name)
            End If
        Next
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' A new dialog that is cancelled leaves SelectedPath empty, and Load_Images then clears the
    ''' list.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        FolderBrowserDialog1.ShowDialog()
        Dim path As String
        path = FolderBrowserDialog1.SelectedPath
        Load_Images(path)
    End Sub

    ''' <summary>
    ''' Draws PictureBox2's image into PictureBox1, fitted to the box with its aspect ratio kept and
    ''' centred on the spare axis. For example, a 400 x 100 source in a 200 x 150 box scales by 0.5
    ''' to 200 x 50 and is drawn at y = 50.
    ''' </summary>
    Private Sub DrawPicture()
        Dim SrcW As Double, SrcH As Double  '原图宽高
        SrcW = PictureBox2.Image.Width : SrcH = PictureBox2.Image.Height
        Dim DrawWidth, DrawHeight As Integer
        Dim srcx, srcY As Integer
        Dim tempZoom As Double  '临时缩小比例
        Dim SrcRatio As Double
        Dim DisRatio As Double
        SrcRatio = SrcW / SrcH
        DisRatio = PictureBox1.Width / PictureBox1.Height
        ' A source wider in ratio than the box is fitted to the box width; otherwise it is fitted
        ' to the box height. Either way the other side comes out no larger than the box, apart
        ' from rounding.
        If SrcRatio > DisRatio Then
            tempZoom = PictureBox1.Width / PictureBox2.Image.Width
            DrawWidth = PictureBox2.Image.Width * tempZoom
            DrawHeight = PictureBox2.Image.Width * tempZoom / SrcRatio
        Else
            tempZoom = PictureBox1.Height / PictureBox2.Image.Height
            DrawHeight = PictureBox2.Image.Height * tempZoom
            DrawWidth = PictureBox2.Image.Height * tempZoom * SrcRatio
        End If

        If DrawWidth <= PictureBox1.Width And DrawHeight <= PictureBox1.Height Then
            PictureBox1.Width = PictureBox1.Width
            PictureBox1.Height = PictureBox1.Height
            srcx = (PictureBox1.Width - DrawWidth) / 2
            srcY = (PictureBox1.Height - DrawHeight) / 2
        ElseIf DrawWidth <= PictureBox1.Width Then
            PictureBox1.Height = DrawHeight
            PictureBox1.Width = PictureBox1.ClientSize.Width
            srcx = (PictureBox1.Width - DrawWidth) / 2
            srcY = 0
        ElseIf DrawHeight <= PictureBox1.Height Then
            PictureBox1.Width = DrawWidth
            PictureBox1.Height = PictureBox1.ClientSize.Height
            srcx = 0
            srcY = (PictureBox1.Height - DrawHeight) / 2
        Else
            PictureBox1.Width = DrawWidth
            PictureBox1.Height = DrawHeight
            srcx = 0
            srcY = 0
        End If

        Dim tempImage As Bitmap
        tempImage = New Bitmap(PictureBox1.Width, PictureBox1.Height)

        Dim g As Graphics = Graphics.FromImage(tempImage)
        g.DrawImage(PictureBox2.Image, New Rectangle(srcx, srcY, DrawWidth, DrawHeight), New Rectangle(0, 0, PictureBox2.Image.Width, PictureBox2.Image.Height), GraphicsUnit.Pixel)
        g.Dispose()
        ' The old bitmap is disposed only after the new one is assigned, so the box never shows a
        ' disposed image.
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = tempImage
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Makes the bitmap that is actually sent: PictureBox2's image scaled by TrackBar1's
    ''' percentage, with integer division. For example, 640 x 480 at 25% gives 160 x 120, which is
    ''' 2400 bytes of bitmap.
    ''' </summary>
    Private Sub DrawPicture2()
        Dim intPicWidth, intPicHeight As Long
        intPicWidth = PictureBox2.Image.Width : intPicHeight = PictureBox2.Image.Height
        intPicWidth = intPicWidth * TrackBar1.Value
        intPicWidth = intPicWidth \ 100
        intPicHeight = intPicHeight * TrackBar1.Value
        intPicHeight = intPicHeight \ 100
        PictureBox3.Width = intPicWidth
        PictureBox3.Height = intPicHeight

        Dim tempImage As Bitmap
        tempImage = New Bitmap(PictureBox3.Width, PictureBox3.Height)

        Dim g As Graphics = Graphics.FromImage(tempImage)
        g.DrawImage(PictureBox2.Image, New Rectangle(0, 0, intPicWidth, intPicHeight), New Rectangle(0, 0, PictureBox2.Image.Width, PictureBox2.Image.Height), GraphicsUnit.Pixel)
        g.Dispose()
        Dim oldImage As Image = PictureBox3.Image
        PictureBox3.Image = tempImage
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the chosen file from the folder in Label6, then refreshes both the preview and the
    ''' scaled copy used for sending.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.Items.Count > 0 And ListBox1.SelectedIndex > -1 Then
            PictureBox2.Load(IO.Path.Combine(Label6.Text, ListBox1.SelectedItem.ToString()))
            DrawPicture()
            DrawPicture2()
        End If
    End Sub

    ''' <summary>
    ''' Help.pdf is looked up relative to the working directory and opened with the system's default
    ''' handler for the file.
    ''' </summary>
    Private Sub 帮助文档ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 帮助文档ToolStripMenuItem.Click
        Dim PdfFileName As String = "Help.pdf"
        If IO.File.Exists(PdfFileName) Then
            Process.Start(PdfFileName)
        Else
            MsgBox(LanguageString.StrWarning4, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
        End If
    End Sub

    ''' <summary>
    ''' Rescales the copy to send each time the slider moves, so the next send uses the new size.
    ''' </summary>
    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        Label9.Text = CStr(TrackBar1.Value) + "%"
        DrawPicture2()
    End Sub

    ''' <summary>
    ''' The language menu handlers store the index read by Form1_Load, from 0 for Chinese to 9 for
    ''' Arabic. The new strings appear only after a restart, because they are read once at load.
    ''' </summary>
    Private Sub 汉语ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 汉语ToolStripMenuItem.Click
        My.Settings.language = 0
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        My.Settings.language = 1
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub РусскийЯзыкToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles РусскийЯзыкToolStripMenuItem.Click
        My.Settings.language = 2
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub FrançaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FrançaisToolStripMenuItem.Click
        My.Settings.language = 3
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub DeutschToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeutschToolStripMenuItem.Click
        My.Settings.language = 4
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub EspañolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EspañolToolStripMenuItem.Click
        My.Settings.language = 5
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub MalayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MalayToolStripMenuItem.Click
        My.Settings.language = 6
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub PortuguêsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PortuguêsToolStripMenuItem.Click
        My.Settings.language = 7
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub УкраїнськаNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles УкраїнськаNameToolStripMenuItem.Click
        My.Settings.language = 8
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    Private Sub عربيToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles عربيToolStripMenuItem.Click
        My.Settings.language = 9
        My.Settings.Save()
        MsgBox(LanguageString.StrRebootTakeEffect, MsgBoxStyle.Exclamation, LanguageString.StrWarning)
    End Sub

    ''' <summary>
    ''' Reads one INI value through GetPrivateProfileString into a 256-character buffer and returns
    ''' the text before the first NUL. Values longer than the buffer are cut off, and lpDefault is
    ''' returned when the key is missing.
    ''' </summary>
    Function GetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Dim temp As String
        temp = LSet(temp, 256)
        GetPrivateProfileString(Section, AppName, lpDefault, temp, Len(temp), FileName)
        GetINI = Strings.Left(temp, InStr(temp, vbNullChar) - 1)
    End Function

    ''' <summary>
    ''' Writes one INI value and returns the API result, which is nonzero on success. Booleans and
    ''' numbers passed here become their string forms, for example "True" or "500".
    ''' </summary>
    Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Long
        WriteINI = WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function

    ''' <summary>
    ''' Writes connection, send mode, limit, the three text fields and the image settings to
    ''' cfgFile. Any exception stops the remaining writes and is discarded, so keys written before
    ''' it stay in the file.
    ''' </summary>
    Private Sub Save_Config(cfgFile As String)

        Try
            Dim IniFilesName As String

            IniFilesName = cfgFile
            ' Later Save clicks write to this file, because ConfigFile now points at it.
            ConfigFile = IniFilesName

            WriteINI("Connect", "Way", isEthernetConn, IniFilesName)
            WriteINI("Connect", "IP", AxWinsock1.RemoteHost, IniFilesName)
            WriteINI("Connect", "Port", AxWinsock1.RemotePort, IniFilesName)
            WriteINI("Connect", "COM", SerialPort1.PortName, IniFilesName)
            WriteINI("Connect", "Baud", SerialPort1.BaudRate, IniFilesName)

            WriteINI("Send", "Mode", ComboBox1.SelectedIndex, IniFilesName)
            WriteINI("Send", "Timing", NumericUpDown1.Value, IniFilesName)

            WriteINI("Print", "Times", SentLimit, IniFilesName)


            WriteINI("Content", "Text1_Enable", AkdRText1.TextEnable, IniFilesName)
            WriteINI("Content", "Text1_Start", AkdRText1.TextStart, IniFilesName)
            WriteINI("Content", "Text1_End", AkdRText1.TextEnd, IniFilesName)
            WriteINI("Content", "Text1_Type", AkdRText1.TextType, IniFilesName)
            WriteINI("Content", "Text1_Text", AkdRText1.TextStr, IniFilesName)
            WriteINI("Content", "Text1_File", AkdRText1.FileName, IniFilesName)
            WriteINI("Content", "Text1_Ftp", AkdRText1.ExternalFType, IniFilesName)
            WriteINI("Content", "Text1_Fcol", AkdRText1.ExternalFColumn, IniFilesName)
            WriteINI("Content", "Text1_Index", AkdRText1.ListIndex, IniFilesName)
            WriteINI("Content", "Text1_Bit", AkdRText1.CounterBit, IniFilesName)
            WriteINI("Content", "Text1_Way", AkdRText1.CounterWay, IniFilesName)
            WriteINI("Content", "Text1_Value", AkdRText1.CounterValue, IniFilesName)

            WriteINI("Content", "Text2_Enable", AkdRText2.TextEnable, IniFilesName)
            WriteINI("Content", "Text2_Start", AkdRText2.TextStart, IniFilesName)
            WriteINI("Content", "Text2_End", AkdRText2.TextEnd, IniFilesName)
            WriteINI("Content", "Text2_Type", AkdRText2.TextType, IniFilesName)
            WriteINI("Content", "Text2_Text", AkdRText2.TextStr, IniFilesName)
            WriteINI("Content", "Text2_File", AkdRText2.FileName, IniFilesName)
            WriteINI("Content", "Text2_Ftp", AkdRText2.ExternalFType, IniFilesName)
            WriteINI("Content", "Text2_Fcol", AkdRText2.ExternalFColumn, IniFilesName)
            WriteINI("Content", "Text2_Index", AkdRText2.ListIndex, IniFilesName)
            WriteINI("Content", "Text2_Bit", AkdRText2.CounterBit, IniFilesName)
            WriteINI("Content", "Text2_Way", AkdRText2.CounterWay, IniFilesName)
            WriteINI("Content", "Text2_Value", AkdRText2.CounterValue, IniFilesName)

            WriteINI("Content", "Text3_Enable", AkdRText3.TextEnable, IniFilesName)
            WriteINI("Content", "Text3_Start", AkdRText3.TextStart, IniFilesName)
            WriteINI("Content", "Text3_End", AkdRText3.TextEnd, IniFilesName)
            WriteINI("Content", "Text3_Type", AkdRText3.TextType, IniFilesName)
            WriteINI("Content", "Text3_Text", AkdRText3.TextStr, IniFilesName)
            WriteINI("Content", "Text3_File", AkdRText3.FileName, IniFilesName)
            WriteINI("Content", "Text3_Ftp", AkdRText3.ExternalFType, IniFilesName)
            WriteINI("Content", "Text3_Fcol", AkdRText3.ExternalFColumn, IniFilesName)
            WriteINI("Content", "Text3_Index", AkdRText3.ListIndex, IniFilesName)
            WriteINI("Content", "Text3_Bit", AkdRText3.CounterBit, IniFilesName)
            WriteINI("Content", "Text3_Way", AkdRText3.CounterWay, IniFilesName)
            WriteINI("Content", "Text3_Value", AkdRText3.CounterValue, IniFilesName)

            ' Image_Index is saved as the list position, not the file name, so it depends on the
            ' folder's file order when loaded again.
            WriteINI("Content", "Image_Enable", CheckBox1.Checked, IniFilesName)
            WriteINI("Content", "Image_Path", Label6.Text, IniFilesName)
            WriteINI("Content", "Image_Scale", TrackBar1.Value, IniFilesName)
            WriteINI("Content", "Image_Index", ListBox1.SelectedIndex, IniFilesName)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves to the current config file, or asks for a name when there is none.
    ''' </summary>
    Private Sub 保存SToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存SToolStripMenuItem.Click
        If ConfigFile = "" Then
            另存为AToolStripMenuItem_Click(sender, e)
        Else
            Save_Config(ConfigFile)
        End If
    End Sub

    Private Sub 另存为AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 另存为AToolStripMenuItem.Click
        SaveFileDialog1.Filter = "Akd Config Files (*.afg)|*.afg"
        Dim tempbool As DialogResult
        tempbool = SaveFileDialog1.ShowDialog()
        If tempbool = DialogResult.OK Then      '已选择
            Save_Config(SaveFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Applies a config file to the form. The order matters: each field's external file is loaded
    ''' before its ListIndex is set, and the image folder is listed before Image_Index is checked,
    ''' so the indexes refer to populated lists. Current values act as defaults for missing keys.
    ''' </summary>
    Private Sub Load_Config(cfgFile As String)
        Dim IniFilesName As String
        Dim temp As String
        Dim lngtemp As Long
        IniFilesName = cfgFile
        ConfigFile = IniFilesName

        ' Values come back as strings and are turned into Boolean or numbers by implicit
        ' conversion. For example, "True" becomes True, and text that cannot be converted throws.
        temp = GetINI("Connect", "Way", isEthernetConn, IniFilesName)
        isEthernetConn = temp
        AxWinsock1.RemoteHost = GetINI("Connect", "IP", AxWinsock1.RemoteHost, IniFilesName)
        AxWinsock1.RemotePort = GetINI("Connect", "Port", AxWinsock1.RemotePort, IniFilesName)
        SerialPort1.PortName = GetINI("Connect", "COM", SerialPort1.PortName, IniFilesName)
        SerialPort1.BaudRate = GetINI("Connect", "Baud", SerialPort1.BaudRate, IniFilesName)

        ' Setting the mode raises SelectedIndexChanged, which shows the matching panel.
        ComboBox1.SelectedIndex = GetINI("Send", "Mode", ComboBox1.SelectedIndex, IniFilesName)
        NumericUpDown1.Value = GetINI("Send", "Timing", NumericUpDown1.Value, IniFilesName)

        SentLimit = GetINI("Print", "Times", SentLimit, IniFilesName)
        Update_SentShow()

        '文本
        temp = GetINI("Content", "Text1_Enable", AkdRText1.TextEnable, IniFilesName)
        AkdRText1.TextEnable = temp
        AkdRText1.TextStart = GetINI("Content", "Text1_Start", AkdRText1.TextStart, IniFilesName)
        AkdRText1.TextEnd = GetINI("Content", "Text1_End", AkdRText1.TextEnd, IniFilesName)

        AkdRText1.TextType = GetINI("Content", "Text1_Type", AkdRText1.TextType, IniFilesName)
        AkdRText1.TextStr = GetINI("Content", "Text1_Text", AkdRText1.TextStr, IniFilesName)
        AkdRText1.FileName = GetINI("Content", "Text1_File", AkdRText1.FileName, IniFilesName)

        AkdRText1.ExternalFType = GetINI("Content", "Text1_Ftp", AkdRText1.ExternalFType, IniFilesName)
        AkdRText1.ExternalFColumn = GetINI("Content", "Text1_Fcol", AkdRText1.ExternalFColumn, IniFilesName)

        AkdRText1.CounterBit = GetINI("Content", "Text1_Bit", AkdRText1.CounterBit, IniFilesName)
        AkdRText1.CounterWay = GetINI("Content", "Text1_Way", AkdRText1.CounterWay, IniFilesName)
        AkdRText1.CounterValue = GetINI("Content", "Text1_Value", AkdRText1.CounterValue, IniFilesName)

        temp = GetINI("Content", "Text2_Enable", AkdRText2.TextEnable, IniFilesName)
        AkdRText2.TextEnable = temp
        AkdRText2.TextStart = GetINI("Content", "Text2_Start", AkdRText2.TextStart, IniFilesName)
        AkdRText2.TextEnd = GetINI("Content", "Text2_End", AkdRText2.TextEnd, IniFilesName)

        AkdRText2.TextType = GetINI("Content", "Text2_Type", AkdRText2.TextType, IniFilesName)
        AkdRText2.TextStr = GetINI("Content", "Text2_Text", AkdRText2.TextStr, IniFilesName)
        AkdRText2.FileName = GetINI("Content", "Text2_File", AkdRText2.FileName, IniFilesName)

        AkdRText2.ExternalFType = GetINI("Content", "Text2_Ftp", AkdRText2.ExternalFType, IniFilesName)
        AkdRText2.ExternalFColumn = GetINI("Content", "Text2_Fcol", AkdRText2.ExternalFColumn, IniFilesName)

        AkdRText2.CounterBit = GetINI("Content", "Text2_Bit", AkdRText2.CounterBit, IniFilesName)
        AkdRText2.CounterWay = GetINI("Content", "Text2_Way", AkdRText2.CounterWay, IniFilesName)
        AkdRText2.CounterValue = GetINI("Content", "Text2_Value", AkdRText2.CounterValue, IniFilesName)

        temp = GetINI("Content", "Text3_Enable", AkdRText3.TextEnable, IniFilesName)
        AkdRText3.TextEnable = temp
        AkdRText3.TextStart = GetINI("Content", "Text3_Start", AkdRText3.TextStart, IniFilesName)
        AkdRText3.TextEnd = GetINI("Content", "Text3_End", AkdRText3.TextEnd, IniFilesName)

        AkdRText3.TextType = GetINI("Content", "Text3_Type", AkdRText3.TextType, IniFilesName)
        AkdRText3.TextStr = GetINI("Content", "Text3_Text", AkdRText3.TextStr, IniFilesName)
        AkdRText3.FileName = GetINI("Content", "Text3_File", AkdRText3.FileName, IniFilesName)

        AkdRText3.ExternalFType = GetINI("Content", "Text3_Ftp", AkdRText3.ExternalFType, IniFilesName)
        AkdRText3.ExternalFColumn = GetINI("Content", "Text3_Fcol", AkdRText3.ExternalFColumn, IniFilesName)

        AkdRText3.CounterBit = GetINI("Content", "Text3_Bit", AkdRText3.CounterBit, IniFilesName)
        AkdRText3.CounterWay = GetINI("Content", "Text3_Way", AkdRText3.CounterWay, IniFilesName)
        AkdRText3.CounterValue = GetINI("Content", "Text3_Value", AkdRText3.CounterValue, IniFilesName)
        '图片
        temp = GetINI("Content", "Image_Enable", CheckBox1.Checked, IniFilesName)
        CheckBox1.Checked = temp
        Label6.Text = GetINI("Content", "Image_Path", Label6.Text, IniFilesName)
        TrackBar1.Value = GetINI("Content", "Image_Scale", TrackBar1.Value, IniFilesName)

        ' Loading the external file first fills the list, so the saved index read next applies to
        ' these items.
        AkdRText1.Load_External_File(AkdRText1.FileName, AkdRText1.ExternalFType, AkdRText1.ExternalFColumn)
        AkdRText1.ListIndex = GetINI("Content", "Text1_Index", AkdRText1.ListIndex, IniFilesName)

        AkdRText2.Load_External_File(AkdRText2.FileName, AkdRText2.ExternalFType, AkdRText2.ExternalFColumn)
        AkdRText2.ListIndex = GetINI("Content", "Text2_Index", AkdRText2.ListIndex, IniFilesName)

        AkdRText3.Load_External_File(AkdRText3.FileName, AkdRText3.ExternalFType, AkdRText3.ExternalFColumn)
        AkdRText3.ListIndex = GetINI("Content", "Text3_Index", AkdRText3.ListIndex, IniFilesName)


        Load_Images(Label6.Text)
        lngtemp = GetINI("Content", "Image_Index", ListBox1.SelectedIndex, IniFilesName)
        ' A saved index outside the new list falls back to the first image, or to no selection
        ' when the folder has no images.
        If lngtemp < ListBox1.Items.Count And lngtemp >= 0 Then
            ListBox1.SelectedIndex = lngtemp
        Else
            If ListBox1.Items.Count > 0 Then
                ListBox1.SelectedIndex = 0
            Else
                ListBox1.SelectedIndex = -1
            End If
        End If
        ' Refreshes the percentage label and the image to send, since TrackBar1 was set directly
        ' without a Scroll event.
        Label9.Text = CStr(TrackBar1.Value) + "%"
        DrawPicture2()
    End Sub

    ''' <summary>
    ''' Loads a chosen .afg file. Load_Config also makes it the current ConfigFile, so a later Save
    ''' writes back to it.
    ''' </summary>
    Private Sub 打开OToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打开OToolStripMenuItem.Click
        OpenFileDialog1.Filter = "文本文件(*.afg)|*.afg"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Title = "选择文件"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fileName As String
            fileName = OpenFileDialog1.FileName
            Load_Config(fileName)
        End If
    End Sub

End Class
