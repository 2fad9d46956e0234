' Windows Forms window whose code turns off navigation click sounds, forces keyboard cues to show
' on ListView1, and shows a checksum taken from the first network adapter's hardware address. On
' close it empties and recreates a working folder under the temp path, then ends the process.
' MakeAcceleratorsVisible relies on MAKELONG, which relies on LOWORD, to pack its message
' argument. DisplayDnsConfiguration is Shared and writes to the default Form1 instance, not to a
' particular open form.
Imports System.Net.NetworkInformation


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents unregistered1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Holds the byte sum from DisplayDnsConfiguration, not the address text itself.
    ''' </summary>
    Friend WithEvents macaddress1 As System.Windows.Forms.Label
    Friend WithEvents URL As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutEquinoxVideoDownloaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MP3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WAVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MP4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SWFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FLVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _3GPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WMVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WMAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MPGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents STARTINDEX As System.Windows.Forms.Label
    Friend WithEvents ARANAN As System.Windows.Forms.Label
    Friend WithEvents ListView1 As ffListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents location1 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser


    Private Shared Sub DisableClickSounds()
        ' Passing True switches the navigation-sounds feature on, which silences the clicks rather
        ' than enabling them.
        CoInternetSetFeatureEnabled(FEATURE_DISABLE_NAVIGATION_SOUNDS, &H2, True)
    End Sub

    Public Sub MakeAcceleratorsVisible()
        ' MAKELONG(1, 1) packs both 16-bit halves into one wParam: 1 Or (&H10000 * 1) gives
        ' &H10001, which is 65537.
        SendMessage(Me.ListView1.Handle, WM_CHANGEUISTATE, MAKELONG(1, 1), 0)
    End Sub
    Public Function LOWORD(ByVal dw As Integer) As Short
        ' A nonzero And result converts to True, so this branch runs when bit 15 is set. Masking
        ' with &HFFFF alone would then give a value above Short.MaxValue, and CType would
        ' overflow.
        If dw And &H8000 Then
            ' &H8000S is -32768, so OR-ing in the low 15 bits rebuilds the negative 16-bit value.
            ' For example, &HFFFF becomes -32768 Or 32767, which is -1.
            LOWORD = CType(&H8000S Or (dw And &H7FFF), Short)
        Else
            LOWORD = CType(dw And &HFFFF, Short)
        End If
    End Function
    Public Function HIWORD(ByVal dw As Integer) As Short
        ' Integer division by 65536 drops the low 16 bits. Because \ truncates toward zero,
        ' negative inputs take this separate branch.
        If dw And &H80000000 Then
            HIWORD = (dw \ 65536) - 1
        Else
            HIWORD = dw \ 65536
        End If
    End Function
    Public Function MAKELONG(ByVal wLow As Integer, ByVal wHigh As Integer) As Integer
        Dim lResult As Integer
        ' The high word is multiplied by &H10000 to move it into the upper 16 bits. The low word
        ' is then OR-ed into the lower 16 bits.
        lResult = LOWORD(wLow) Or (&H10000 * LOWORD(wHigh))
        MAKELONG = lResult
    End Function

    Private Sub AddItemToListView(ByVal time1, ByVal title1)

    End Sub


    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress


    End Sub

    Private Sub TextBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.MouseHover

    End Sub


    Private Sub TextBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseMove

    End Sub

    Private Sub TextBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseUp

    End Sub

    Private Sub TextBox1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Move

    End Sub



    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated

    End Sub

    Private Sub TextBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1.Validating

    End Sub

    Public Shared Sub DisplayDnsConfiguration()

        ' If there are no adapters, NetCards(0) throws. Only the first adapter returned is read.
        Dim NetCards As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()


        ' The address text is plain hex digits, for example "0A1B2C3D4E5F".
        Dim mactext As String = NetCards(0).GetPhysicalAddress.ToString
        Dim i1 As Long
        Dim i2 As Long
        Dim i3 As Long
        Dim xloop As Long
        xloop = Len(mactext)
        ' Assigning to a Long rounds the result, so an odd digit count such as 5 gives 2 pairs. An
        ' empty address gives 0 pairs, and the label then shows 0.
        xloop = xloop / 2
        For i As Long = 1 To xloop
            i1 = i * 2 - 1
            i2 = Val("&H" & (Mid(mactext, i1, 2)))
            ' Each two-digit pair is parsed as hex and added to the total. For "0A1B2C3D4E5F" this
            ' gives 10+27+44+61+78+95 = 315.
            i3 = i3 + Val("&H" & (Mid(mactext, i1, 2)))

        Next
        Form1.macaddress1.Text = i3

    End Sub

    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' Errors are ignored, so a missing or locked folder does not stop the create step or the
        ' shutdown.
        On Error Resume Next
        ' Environ("tmp") reads the TMP environment variable. Every file in the folder is deleted
        ' along with it.
        My.Computer.FileSystem.DeleteDirectory((Environ("tmp") & "\handydownloader10"), FileIO.DeleteDirectoryOption.DeleteAllContents)
        ' Recreating the folder leaves an empty one in place for later use.
        My.Computer.FileSystem.CreateDirectory((Environ("tmp") & "\handydownloader10"))

        ' End stops the whole application at once, so the rest of the normal form-closing sequence
        ' does not run.
        On Error GoTo 0
        End
    End Sub

End Class
