Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The printer's end of the link for the tests: listens on 127.0.0.1 (a free port), keeps the
''' bytes Form1 sends and sends the messages a test gives.
''' </summary>
Public Class PrinterPeer
    Implements IDisposable
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly got As New List(Of Byte)
    Private client As Socket
    Public ReadOnly Port As Integer
    Public Connects As Integer

    Public Sub New()
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        Dim t As New Threading.Thread(AddressOf Run) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Run()
        Dim buf(8191) As Byte
        Try
            Do
                Dim c = listener.AcceptSocket()
                client = c
                Connects += 1
                Try
                    Do
                        Dim n = c.Receive(buf)
                        If n = 0 Then Exit Do
                        SyncLock got
                            got.AddRange(buf.Take(n))
                        End SyncLock
                    Loop
                Catch ex As SocketException
                End Try
            Loop
        Catch ex As Exception ' the listener was stopped
        End Try
    End Sub

    Public Function Count() As Integer
        SyncLock got
            Return got.Count
        End SyncLock
    End Function

    ''' <summary>Pumps Form1 until n bytes have come and takes them off the front.</summary>
    Public Function Take(n As Integer) As Byte()
        Assert.True(WaitFor(Function() Count() >= n), "waited for " & n & " bytes, have " & Count())
        SyncLock got
            Dim b = got.Take(n).ToArray()
            got.RemoveRange(0, n)
            Return b
        End SyncLock
    End Function

    Public Sub Clear()
        SyncLock got
            got.Clear()
        End SyncLock
    End Sub

    ''' <summary>Sends one message and lets Form1 handle it.</summary>
    Public Sub Send(ParamArray m As Byte())
        client.Send(m)
        Pump(150)
    End Sub

    ''' <summary>The printer goes away.</summary>
    Public Sub Drop()
        client.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
        If client IsNot Nothing Then client.Close()
    End Sub
End Class
