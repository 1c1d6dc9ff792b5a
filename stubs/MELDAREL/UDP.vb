' Stand-in for the maker's device library MELDAREL (see README): MELDAREL.Tools.UDP, a UDP socket
' that binds a local port and raises DataArrival for each datagram it receives. It sends nothing.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace MELDAREL.Tools

    Public Class UDP

        Public Event DataArrival(ByVal totalBytes As UInt16)

        Public Property LocalPort As Integer
        Public Property RemoteHost As String
        Public Property RemotePort As Integer

        Private ReadOnly context As SynchronizationContext = SynchronizationContext.Current
        Private client As UdpClient
        Private ReadOnly received As New Queue(Of Byte())

        ''' <summary>Binds the local port and starts receiving.</summary>
        Public Sub Bind()
            Close()
            client = New UdpClient(New IPEndPoint(IPAddress.Loopback, LocalPort))
            Dim c As UdpClient = client
            Dim t As New Thread(Sub() Receive(c)) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Receive(c As UdpClient)
            Try
                Do
                    Dim from As IPEndPoint = Nothing
                    Dim data() As Byte = c.Receive(from)
                    SyncLock received
                        received.Enqueue(data)
                    End SyncLock
                    Dim n As UInt16 = CUShort(Math.Min(data.Length, UInt16.MaxValue))
                    If context Is Nothing Then
                        RaiseEvent DataArrival(n)
                    Else
                        context.Post(Sub(s) RaiseEvent DataArrival(n), Nothing)
                    End If
                Loop
            Catch ex As SocketException
            Catch ex As ObjectDisposedException
            End Try
        End Sub

        ''' <summary>The oldest datagram not read yet, as text; empty when there is none.</summary>
        Public Sub GetData(ByRef data As String)
            SyncLock received
                data = If(received.Count > 0, Text.Encoding.ASCII.GetString(received.Dequeue), "")
            End SyncLock
        End Sub

        Public Sub Close()
            If client IsNot Nothing Then client.Close()
            client = Nothing
        End Sub

    End Class

End Namespace
