' Stand-ins for two COM controls that are not to be had here, compiled into ELTAZA with the
' members that Form5 uses:
' - AxMSWinsockLib.AxWinsock, the Winsock control: a real TCP client. Where the http_proxy setting
'   names a proxy it connects there instead, as WebClient does. Its events come on the thread
'   that called Connect, the form's.
' - AxWMPLib.AxWindowsMediaPlayer, the media player: no renderer, a plain control that keeps the
'   address it is told to play and shows it.
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Threading

Namespace Global.AxMSWinsockLib

    Public Class DMSWinsockControlEvents_DataArrivalEvent
        Public bytesTotal As Integer

        Public Sub New(ByVal bytesTotal As Integer)
            Me.bytesTotal = bytesTotal
        End Sub
    End Class

    Public Class AxWinsock
        Inherits Control
        Implements ISupportInitialize

        Public Event ConnectEvent(ByVal sender As Object, ByVal e As EventArgs)
        Public Event DataArrival(ByVal sender As Object, ByVal e As DMSWinsockControlEvents_DataArrivalEvent)
        Public Event CloseEvent(ByVal sender As Object, ByVal e As EventArgs)

        Public Property OcxState As AxHost.State

        Private client As TcpClient
        Private ui As SynchronizationContext
        Private received As New System.IO.MemoryStream
        Private buffer(8191) As Byte

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub Connect(ByVal remoteHost As Object, ByVal remotePort As Object)
            Dim proxy As String = Environ("http_proxy")
            If proxy <> "" Then
                Dim proxyUri As New Uri(proxy)
                remoteHost = proxyUri.Host
                remotePort = proxyUri.Port
            End If
            ui = If(SynchronizationContext.Current, New SynchronizationContext())
            client = New TcpClient()
            client.BeginConnect(CStr(remoteHost), CInt(remotePort), AddressOf Connected, client)
        End Sub

        Private Sub Connected(ByVal result As IAsyncResult)
            Dim socket As TcpClient = result.AsyncState
            Try
                socket.EndConnect(result)
            Catch ex As Exception
                ' A failed connection raises no event at all in this stub, so the form never hears
                ' that the connect failed; the real Winsock control raises its Error event.
                Exit Sub
            End Try
            ui.Post(Sub() RaiseEvent ConnectEvent(Me, EventArgs.Empty), Nothing)
            socket.GetStream().BeginRead(buffer, 0, buffer.Length, AddressOf Arrived, socket)
        End Sub

        Private Sub Arrived(ByVal result As IAsyncResult)
            Dim socket As TcpClient = result.AsyncState
            Dim count As Integer = 0
            Try
                count = socket.GetStream().EndRead(result)
            Catch ex As Exception
            End Try
            If count = 0 Then
                ui.Post(Sub() RaiseEvent CloseEvent(Me, EventArgs.Empty), Nothing)
                Exit Sub
            End If
            SyncLock received
                received.Write(buffer, 0, count)
            End SyncLock
            ui.Post(Sub() RaiseEvent DataArrival(Me, New DMSWinsockControlEvents_DataArrivalEvent(count)), Nothing)
            socket.GetStream().BeginRead(buffer, 0, buffer.Length, AddressOf Arrived, socket)
        End Sub

        Public Sub SendData(ByVal data As Object)
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(CStr(data))
            client.GetStream().Write(bytes, 0, bytes.Length)
        End Sub

        Public Sub GetData(ByRef data As Object, Optional ByVal type As Object = Nothing, Optional ByVal maxLen As Object = Nothing)
            SyncLock received
                ' Here type and maxLen are ignored: every buffered byte comes back at once as a
                ' UTF-8 string and the buffer is emptied. The real control returns at most maxLen
                ' bytes, converted to the requested type.
                data = System.Text.Encoding.UTF8.GetString(received.ToArray())
                received.SetLength(0)
            End SyncLock
        End Sub

        Public Sub Close()
            If client IsNot Nothing Then client.Close()
        End Sub
    End Class

End Namespace

Namespace Global.AxWMPLib

    Public Class _WMPOCXEvents_DisconnectEvent
    End Class

    Public Class _WMPOCXEvents_EndOfStreamEvent
    End Class

    Public Class _WMPOCXEvents_MediaErrorEvent
    End Class

    Public Class _WMPOCXEvents_WarningEvent
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Label
        Implements ISupportInitialize

        Public Event Disconnect(ByVal sender As Object, ByVal e As _WMPOCXEvents_DisconnectEvent)
        Public Event EndOfStream(ByVal sender As Object, ByVal e As _WMPOCXEvents_EndOfStreamEvent)
        Public Event ErrorEvent(ByVal sender As Object, ByVal e As EventArgs)
        Public Event MediaError(ByVal sender As Object, ByVal e As _WMPOCXEvents_MediaErrorEvent)
        Public Event Warning(ByVal sender As Object, ByVal e As _WMPOCXEvents_WarningEvent)

        Public Property OcxState As AxHost.State

        Public Sub New()
            ForeColor = Color.White
        End Sub

        Public Property URL As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
