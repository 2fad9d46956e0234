Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The urlmon feature that DisableClickSounds turns on for the whole process.
    ''' </summary>
    Private Const FEATURE_DISABLE_NAVIGATION_SOUNDS As Integer = 21

    ''' <summary>
    ''' MakeAcceleratorsVisible uses this to send the UI-state message to ListView1, with both
    ''' message arguments passed as plain Integers.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' EntryPoint binds the Unicode GetWindowLongW export under the shorter name.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetWindowLongW")> _
    Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' CharSet Unicode marshals both theme strings as UTF-16.
    ''' </summary>
    <DllImport("uxtheme.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function SetWindowTheme(ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer
    End Function

    ''' <summary>
    ''' fEnable is marshaled as a four-byte Win32 BOOL by default.
    ''' </summary>
    <DllImport("urlmon.dll")> _
    Private Shared Function CoInternetSetFeatureEnabled(ByVal FeatureEntry As Integer, ByVal dwFlags As Integer, ByVal fEnable As Boolean) As Integer
    End Function

End Class
