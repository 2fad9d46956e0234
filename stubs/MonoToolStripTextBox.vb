' Stand-in for ToolStripTextBox's Enter key under Mono, for the unlock-key box in Form1's Help
' menu: Mono's drop-down takes Enter from the box and raises its Click, so its KeyDown never comes.
' Under Mono, this box raises KeyDown for Enter itself, as Windows does; elsewhere it is the plain
' ToolStripTextBox.
Public Class MonoToolStripTextBox
    Inherits ToolStripTextBox

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            OnKeyDown(New KeyEventArgs(keyData))
            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

End Class
