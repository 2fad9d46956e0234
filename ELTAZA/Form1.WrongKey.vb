Imports System.Web
Imports System.Net.WebClient
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "API,Functions,Events"
    ''' <summary>
    ''' Retry path that runs inputgoster once the warning closes.
    ''' </summary>
    Private Sub yanlis()
        MsgBox("Unlock-key is not correct.", MsgBoxStyle.Exclamation)
        inputgoster()
    End Sub
    ''' <summary>
    ''' Retry in the toolbar box: the wrong key is cleared and focus returned for typing again.
    ''' </summary>
    Private Sub yanlis2()
        MsgBox("Unlock-key is not correct.", MsgBoxStyle.Exclamation)
        ToolStripTextBox1.Text = ""
        ToolStripTextBox1.Focus()
    End Sub
#End Region

End Class
