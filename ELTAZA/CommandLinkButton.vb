' Wraps a Windows Forms button so the native button control draws itself as a command link, and
' sends the Note text to that control as a window message each time Note is set.
Imports System.Runtime.InteropServices
Public Class CommandLinkButton
    Inherits Button
    Private Const BS_COMMANDLINK = &HE
    Private Const BCM_SETNOTE = &H1609
    Private _Note As String = ""

    <DllImport("user32.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function SendMessage(ByVal hWnd As HandleRef, ByVal Msg As UInt32, ByVal wParam As System.IntPtr, ByVal lParam As String) As IntPtr
    End Function

    Public Sub New()
        MyBase.New()

        ' The System flat style hands drawing to the native control, which the command-link style
        ' needs.
        FlatStyle = Windows.Forms.FlatStyle.System
        Size = New Size(208, 43)
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim _createParams As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' OR-ing in the style bit keeps the base button styles intact.
            _createParams.Style = _createParams.Style Or BS_COMMANDLINK
            Return _createParams
        End Get
    End Property

    Public Property Note() As String
        Get
            Return _Note
        End Get
        Set(ByVal value As String)
            _Note = value
            SetNote(_Note)
        End Set
    End Property

    Private Sub SetNote(ByVal NoteText As String)
        ' Reading Handle creates the native window if it does not exist yet.
        Dim hwnd As New HandleRef(Me, Me.Handle)
        SendMessage(hwnd, BCM_SETNOTE, IntPtr.Zero, NoteText)
    End Sub

End Class
