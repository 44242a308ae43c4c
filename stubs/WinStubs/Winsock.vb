' Stand-in for the MSWinsock ActiveX control (no COM under Mono): real TCP with System.Net.Sockets, events raised on the UI thread.
Imports System.Net.Sockets
Imports System.Threading

Namespace MSWinsockLib
    Public Enum StateConstants
        sckClosed = 0
        sckOpen = 1
        sckListening = 2
        sckConnectionPending = 3
        sckResolvingHost = 4
        sckHostResolved = 5
        sckConnecting = 6
        sckConnected = 7
        sckClosing = 8
        sckError = 9
    End Enum
End Namespace

Namespace AxMSWinsockLib
    Public Class DMSWinsockControlEvents_DataArrivalEvent
        Public bytesTotal As Integer

        Public Sub New(bytesTotal As Integer)
            Me.bytesTotal = bytesTotal
        End Sub
    End Class

    Public Class AxWinsock
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As AxHost.State
        Public Property RemoteHost As String
        Public Property RemotePort As Integer
        Private state As MSWinsockLib.StateConstants
        Private client As TcpClient
        Private ctx As SynchronizationContext
        Private received As Byte()

        Public Event ConnectEvent As EventHandler
        Public Event CloseEvent As EventHandler
        Public Event SendComplete As EventHandler
        Public Event DataArrival(sender As Object, e As DMSWinsockControlEvents_DataArrivalEvent)

        ' Like the ActiveX control, it is not seen at run time.
        Public Sub New()
            Visible = False
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property CtlState As MSWinsockLib.StateConstants
            Get
                Return state
            End Get
        End Property

        Public Sub Connect()
            Close()
            ctx = SynchronizationContext.Current
            Dim c As New TcpClient()
            client = c
            state = MSWinsockLib.StateConstants.sckConnecting
            Dim host = RemoteHost, port = RemotePort
            Dim t As New Thread(Sub() Run(c, host, port))
            t.IsBackground = True
            t.Start()
        End Sub

        Public Sub Close()
            If client IsNot Nothing Then client.Close()
            client = Nothing
            state = MSWinsockLib.StateConstants.sckClosed
        End Sub

        Public Sub SendData(data As Object)
            ' Only a byte array is accepted here; the ActiveX control's SendData also takes
            ' strings.
            Dim b As Byte() = data
            client.GetStream().Write(b, 0, b.Length)
            Post(client, Sub() RaiseEvent SendComplete(Me, EventArgs.Empty))
        End Sub

        Public Sub GetData(ByRef data As Object)
            ' Returns the latest received chunk and keeps it, so a second call repeats it; the
            ' ActiveX control returns and removes all buffered data.
            data = received
        End Sub

        ' Background thread of one connection: connect, then read until the peer closes.
        Private Sub Run(c As TcpClient, host As String, port As Integer)
            Try
                c.Connect(host, port)
            Catch
                ' A failed connect only sets sckError here; no Error event is raised as the
                ' ActiveX control does.
                Post(c, Sub() state = MSWinsockLib.StateConstants.sckError)
                Return
            End Try
            Post(c, Sub()
                        state = MSWinsockLib.StateConstants.sckConnected
                        RaiseEvent ConnectEvent(Me, EventArgs.Empty)
                    End Sub)
            Dim buf(8191) As Byte
            Do
                Dim n As Integer
                Try
                    n = c.GetStream().Read(buf, 0, buf.Length)
                Catch
                    n = 0
                End Try
                If n = 0 Then Exit Do
                Dim data(n - 1) As Byte
                Array.Copy(buf, data, n)
                Post(c, Sub()
                            received = data
                            RaiseEvent DataArrival(Me, New DMSWinsockControlEvents_DataArrivalEvent(data.Length))
                        End Sub)
            Loop
            Post(c, Sub()
                        state = MSWinsockLib.StateConstants.sckClosing
                        c.Close()
                        RaiseEvent CloseEvent(Me, EventArgs.Empty)
                    End Sub)
        End Sub

        ' Runs a on the UI thread, unless the socket c has been closed or replaced by then.
        Private Sub Post(c As TcpClient, a As Action)
            ctx.Post(Sub(o)
                         If c Is client Then a()
                     End Sub, Nothing)
        End Sub
    End Class
End Namespace
