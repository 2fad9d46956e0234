Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Web
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Window message sent in Form1_Load. Its wParam packs 1 in the low word and 1 in the high
    ''' word. In the Win32 convention these are UIS_SET and UISF_HIDEFOCUS, which ask the window to
    ''' hide focus rectangles.
    ''' </summary>
    Public Const WM_CHANGEUISTATE As Integer = &H127


    ''' <summary>
    ''' Steps run in this order: UI setup, language profile, stray process cleanup, format restore,
    ''' temp folder reset, and then the trial check. The trial check has to stay last, because it
    ''' can return early or end the whole program with End.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    DisableClickSounds()
    MakeAcceleratorsVisible()
    Me.DoubleBuffered = True
SendMessage(Me.Handle,WM_CHANGEUISTATE,MAKELONG(1,1),0)


' If the current culture's two-letter language matches any code in this list, Profile is set to
' "1". The Profile check further down then treats the run as registered, so no key prompt appears.
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "tr" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "az" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "kz" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "uz" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "kg" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "tm" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "bg" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "hu" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "gr" Then SaveSetting("Settings", "System", "Profile", "1")
If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "ru" Then SaveSetting("Settings", "System", "Profile", "1")
Me.DoubleBuffered = True
' Passing "explorer" to SetWindowTheme gives the ListView the Explorer visual style for hover and
' selection.
SetWindowTheme(ListView1.Handle,"explorer",Nothing)
' Every running process named conv2, and then every one named conv, is killed. No error handler is
' active yet, so a Kill that fails, for example on denied access, raises an error out of
' Form1_Load.
For Each cproc As Process In Process.GetProcessesByName("conv2")
cproc.Kill()
next
For Each cproc As Process In Process.GetProcessesByName("conv")
cproc.Kill()
next
    ' Every format item starts white, so only the one restored below ends up green4.
    _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
    WAVToolStripMenuItem.BackgroundImage = My.Resources.white
    MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
    WMAToolStripMenuItem.BackgroundImage = My.Resources.white
    MPGToolStripMenuItem.BackgroundImage = My.Resources.white
    FLVToolStripMenuItem.BackgroundImage = My.Resources.white
    MP4ToolStripMenuItem.BackgroundImage = My.Resources.white
    MOVToolStripMenuItem.BackgroundImage = My.Resources.white
    SWFToolStripMenuItem.BackgroundImage = My.Resources.white
    WMVToolStripMenuItem.BackgroundImage = My.Resources.white
Dim savedFormat As String
' This is the same key the format handlers write. A value that matches none of the branches below,
' such as "AVI" saved by the AVI handler, leaves every item unchecked and keeps the drop-down's
' designer text.
savedFormat = GetSetting("Handy Downloader", "Handy Downloader", "Format", "")
If savedFormat = "MP3" Then MP3ToolStripMenuItem.Checked = True
If savedFormat = "MP3" Then ToolStripDropDownButton1.Text = "MP3"
If savedFormat = "MP3" Then MP3ToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "MP3" Then ToolStripDropDownButton1.Image = MP3ToolStripMenuItem.Image


If savedFormat = "MP4" Then MP4ToolStripMenuItem.Checked = True
If savedFormat = "MP4" Then ToolStripDropDownButton1.Text = "MP4"
If savedFormat = "MP4" Then MP4ToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "MP4" Then ToolStripDropDownButton1.Image = MP4ToolStripMenuItem.Image

If savedFormat = "WAV" Then WAVToolStripMenuItem.Checked = True
If savedFormat = "WAV" Then ToolStripDropDownButton1.Text = "WAV"
If savedFormat = "WAV" Then WAVToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "WAV" Then ToolStripDropDownButton1.Image = WAVToolStripMenuItem.Image

If savedFormat = "SWF" Then SWFToolStripMenuItem.Checked = True
If savedFormat = "SWF" Then ToolStripDropDownButton1.Text = "SWF"
If savedFormat = "SWF" Then SWFToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "SWF" Then ToolStripDropDownButton1.Image = SWFToolStripMenuItem.Image


If savedFormat = "FLV" Then FLVToolStripMenuItem.Checked = True
If savedFormat = "FLV" Then ToolStripDropDownButton1.Text = "FLV"
If savedFormat = "FLV" Then FLVToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "FLV" Then ToolStripDropDownButton1.Image = FLVToolStripMenuItem.Image

If savedFormat = "3GP" Then _3GPToolStripMenuItem.Checked = True
If savedFormat = "3GP" Then ToolStripDropDownButton1.Text = "3GP"
If savedFormat = "3GP" Then _3GPToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "3GP" Then ToolStripDropDownButton1.Image = _3GPToolStripMenuItem.Image

If savedFormat = "WMV" Then WMVToolStripMenuItem.Checked = True
If savedFormat = "WMV" Then ToolStripDropDownButton1.Text = "WMV"
If savedFormat = "WMV" Then WMVToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "WMV" Then ToolStripDropDownButton1.Image = WMVToolStripMenuItem.Image

If savedFormat = "WMA" Then WMAToolStripMenuItem.Checked = True
If savedFormat = "WMA" Then ToolStripDropDownButton1.Text = "WMA"
If savedFormat = "WMA" Then WMAToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "WMA" Then ToolStripDropDownButton1.Image = WMAToolStripMenuItem.Image

If savedFormat = "MOV" Then MOVToolStripMenuItem.Checked = True
If savedFormat = "MOV" Then ToolStripDropDownButton1.Text = "MOV"
If savedFormat = "MOV" Then MOVToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "MOV" Then ToolStripDropDownButton1.Image = MOVToolStripMenuItem.Image


If savedFormat = "MPG" Then MPGToolStripMenuItem.Checked = True
If savedFormat = "MPG" Then ToolStripDropDownButton1.Text = "MPG"
If savedFormat = "MPG" Then MPGToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "MPG" Then ToolStripDropDownButton1.Image = MPGToolStripMenuItem.Image


' An empty value means no format has been saved yet. MP3 becomes the default and is saved, so
' later runs take the MP3 branch instead.
If savedFormat = "" Then MP3ToolStripMenuItem.Checked = True
If savedFormat = "" Then SaveSetting("Handy Downloader", "Handy Downloader", "Format", "MP3")
If savedFormat = "" Then ToolStripDropDownButton1.Text = "MP3"
If savedFormat = "" Then MP3ToolStripMenuItem.BackgroundImage = My.Resources.green4
If savedFormat = "" Then ToolStripDropDownButton1.Image = MP3ToolStripMenuItem.Image
        DisplayDnsConfiguration()
' Resume Next lets startup go on if the temp folder is missing or locked. Each launch deletes the
' folder under %tmp% with all its contents and creates it again empty.
On Error Resume Next
My.Computer.FileSystem.DeleteDirectory(Environ("tmp") & "\" & "handydownloader10", FileIO.DeleteDirectoryOption.DeleteAllContents)
My.Computer.FileSystem.CreateDirectory(Environ("tmp") & "\" & "handydownloader10")
On Error GoTo 0
' A registered profile hides the trial UI and returns early, so the key prompt below never
' appears.
If GetSetting("Settings", "System", "Profile", "") = "1" Then
unregistered1.Visible = False
ToolStripMenuItem1.Visible = False
ToolStripSeparator1.Visible = False
ToolStripTextBox1.Visible = False
Me.Text = "Super Easy MP3 Downloader"
LinkLabel1.Visible = False
Exit Sub
End If
' The prompt appears unless the command line contains "-nokey". Answering No ends the program at
' once through End, and Yes asks for a key.
If InStr(Command(),"-nokey") < 1 Then
Dim x As Long
x = 0
x = MsgBox("You are using the free trial edition of Super Easy MP3 Downloader." & vbCrLf & vbCrLf & "Would you like to enter your unlock-key now?", vbQuestion + vbYesNo)
If x = vbNo Then End
If x = vbYes Then
inputgoster()
End If
End If

End Sub

''' <summary>
''' InputBox returns "" when the user cancels, and that empty string is still passed to check1.
''' </summary>
Private Sub inputgoster()
Dim inputkod As String
inputkod=""
inputkod = InputBox("Please enter your unlock-key below and continue.", "Enter unlock-key", "")
        check1(inputkod)
End Sub
End Class
