''' <summary>
''' The texts of the current language that Form1_Load reads from the language file and the
''' messages use.
''' </summary>
Module LanguageString
    ''' <summary>
    ''' Plain module fields shared by the whole program; each holds Nothing until it is assigned,
    ''' and the forms read it when they show a message.
    ''' </summary>
    Public StrAbout As String
    Public StrCloseSerial As String
    Public StrClosed As String
    Public StrCommandSented As String
    Public StrConnectDevice As String
    Public StrConnectSuceess As String
    Public StrConnecteDised As String
    Public StrConnected As String
    Public StrDataSendFail As String
    Public StrDataSented As String
    Public StrDataUpdated As String
    Public StrDevNotConnect As String
    Public StrDisconnectDevice As String
    Public StrEditPage As String
    Public StrFileOpenSuccess As String
    Public StrInPringting As String
    Public StrInfo1 As String
    Public StrInputSentTimes As String
    Public StrMainPage As String
    ''' <summary>
    ''' Form2's Apply_Settings shows this when the port or the baud rate does not parse as an
    ''' Integer.
    ''' </summary>
    Public StrNotAVaildNum As String
    Public StrNotConnected As String
    Public StrOpenFile As String
    Public StrOpened As String
    Public StrPause As String
    Public StrPrintPause As String
    Public StrRebootTakeEffect As String
    Public StrSerialClosed As String
    Public StrSerialOpened As String
    Public StrStartPrint As String
    Public StrStartRun As String
    Public StrStop As String
    Public StrToEditPage As String
    Public StrWarning As String
    Public StrWarning1 As String
    Public StrWarning2 As String
    Public StrWarning3 As String
    Public StrWarning4 As String
    Public StrWarning5 As String
End Module
