' Handles the main form's output-format drop-down and its results list. Each format handler shows
' the format's name on ToolStripDropDownButton1, saves the choice under the "Format" setting with
' SaveSetting, and gives the chosen menu item the green4 background while resetting the others to
' white. The list view's MouseUp records in location1 whether the pointer was in the leftmost
' strip. The double-click handler reads that flag to choose between a details dialog (Form5),
' loading more results, or the download dialog (Form2). Rows of ListView1 map by index to
' ":::"-separated entries in ListBox3, so the two lists must change together.
Imports System.Runtime
Imports System.Web

Imports System.Windows.Forms
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

     ''' <summary>
     ''' Resets all ten format items to the white background and clears the check marks of six of
     ''' them, then saves AVI as the format. It leaves ToolStripDropDownButton1.Image and its own
     ''' item's check and background unchanged.
     ''' </summary>
     Private Sub AVIToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ToolStripDropDownButton1.Text = "AVI"

        WAVToolStripMenuItem.Checked = False
        MP3ToolStripMenuItem.Checked = False
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.Checked = False
        _3GPToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = False

        SWFToolStripMenuItem.Checked = False
        ' SaveSetting writes to the per-user Visual Basic program-settings area of the registry,
        ' so the chosen format survives restarts under the "Format" key.
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "AVI")
        _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        WAVToolStripMenuItem.BackgroundImage = My.Resources.white

        WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.white
        SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        WMVToolStripMenuItem.BackgroundImage = My.Resources.white
        MOVToolStripMenuItem.BackgroundImage = My.Resources.white
    End Sub

    ''' <summary>
    ''' The format handlers below all follow one sequence: button text and icon, check marks, saved
    ''' setting, then backgrounds. The background is set on all ten items in every one of them, so
    ''' green4 is the marker that reliably shows the current choice.
    ''' </summary>
    Private Sub MP4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MP4ToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "MP4"
        ' Copying the item's image makes the collapsed button show the chosen format's icon as
        ' well as its name.
        ToolStripDropDownButton1.Image = MP4ToolStripMenuItem.Image

        WAVToolStripMenuItem.Checked = False
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.Checked = False
        SWFToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = True
        FLVToolStripMenuItem.Checked = False
        _3GPToolStripMenuItem.Checked = False
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "MP4")

        WMVToolStripMenuItem.BackgroundImage = My.Resources.white
        WAVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.BackgroundImage = My.Resources.white

        ' After any of these handlers exactly one item has green4. A new format needs a white
        ' reset added to every handler plus its own green4 line.
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.green4
        SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        MOVToolStripMenuItem.BackgroundImage = My.Resources.white
    End Sub
    ''' <summary>
    ''' SWF selection, with the same steps as the MP4 handler above; the saved string matches the
    ''' button text exactly.
    ''' </summary>
    Private Sub SWFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SWFToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "SWF"
        ToolStripDropDownButton1.Image = SWFToolStripMenuItem.Image
        WAVToolStripMenuItem.Checked = False
        MP3ToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = False
        SWFToolStripMenuItem.Checked = True
        _3GPToolStripMenuItem.Checked = False
        FLVToolStripMenuItem.Checked = False
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "SWF")
        WMVToolStripMenuItem.BackgroundImage = My.Resources.white
        WAVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.white
        MOVToolStripMenuItem.BackgroundImage = My.Resources.white
        WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        SWFToolStripMenuItem.BackgroundImage = My.Resources.green4
    End Sub

    Private Sub FLVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FLVToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "FLV"
        ToolStripDropDownButton1.Image = FLVToolStripMenuItem.Image
        WAVToolStripMenuItem.Checked = False
        MP3ToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = False
        SWFToolStripMenuItem.Checked = False
        FLVToolStripMenuItem.Checked = True
        _3GPToolStripMenuItem.Checked = False
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "FLV")
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        WAVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.BackgroundImage = My.Resources.green4
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.white
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        WMVToolStripMenuItem.BackgroundImage = My.Resources.white
        MOVToolStripMenuItem.BackgroundImage = My.Resources.white
    End Sub

    ''' <summary>
    ''' A VB identifier cannot start with a digit, hence the leading underscore, but the text and
    ''' saved value are still plain "3GP".
    ''' </summary>
    Private Sub _3GPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _3GPToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "3GP"
        ToolStripDropDownButton1.Image = _3GPToolStripMenuItem.Image
        WAVToolStripMenuItem.Checked = False
        MP3ToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = False
        SWFToolStripMenuItem.Checked = False
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.Checked = False
        _3GPToolStripMenuItem.Checked = True
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "3GP")

        WAVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        _3GPToolStripMenuItem.BackgroundImage = My.Resources.green4
        FLVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.white
        SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        WMVToolStripMenuItem.BackgroundImage = My.Resources.white
        MOVToolStripMenuItem.BackgroundImage = My.Resources.white
    End Sub

   
    ''' <summary>
    ''' One-shot timer: the first tick disables it and hides the status progress bar, so each
    ''' enabling hides the bar once after one interval.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        ToolStripProgressBar1.Visible = False


    End Sub

    ''' <summary>
    ''' Checked is cleared in these handlers only for WAV, MP3, MP4, SWF, FLV and 3GP. WMV, WMA, MOV
    ''' and MPG keep any earlier check mark, which is why the background is the marker to rely on.
    ''' </summary>
    Private Sub WMVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WMVToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "WMV"
        ToolStripDropDownButton1.Image = WMVToolStripMenuItem.Image
        WAVToolStripMenuItem.Checked = False
        MP3ToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = False
        SWFToolStripMenuItem.Checked = False
        FLVToolStripMenuItem.Checked = False
        _3GPToolStripMenuItem.Checked = False
        WMVToolStripMenuItem.Checked = True
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "WMV")

        WAVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.white

        _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        WMVToolStripMenuItem.BackgroundImage = My.Resources.green4

        SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        MOVToolStripMenuItem.BackgroundImage = My.Resources.white
    End Sub

    ''' <summary>
    ''' WMA selection, following the same text, icon, check, setting and background sequence.
    ''' </summary>
    Private Sub WMAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WMAToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "WMA"
        ToolStripDropDownButton1.Image = WMAToolStripMenuItem.Image
        WAVToolStripMenuItem.Checked = False
        MP3ToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = False
        SWFToolStripMenuItem.Checked = False
        FLVToolStripMenuItem.Checked = False
        _3GPToolStripMenuItem.Checked = False
        WMAToolStripMenuItem.Checked = True
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "WMA")

        WAVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.white

        _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        WMVToolStripMenuItem.BackgroundImage = My.Resources.white

        SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        WMAToolStripMenuItem.BackgroundImage = My.Resources.green4
        MOVToolStripMenuItem.BackgroundImage = My.Resources.white
    End Sub


    ''' <summary>
    ''' MOV selection, following the same sequence; only MOV gets green4 here.
    ''' </summary>
    Private Sub MOVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MOVToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "MOV"
        ToolStripDropDownButton1.Image = MOVToolStripMenuItem.Image
        WAVToolStripMenuItem.Checked = False
        MP3ToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = False
        SWFToolStripMenuItem.Checked = False
        FLVToolStripMenuItem.Checked = False
        _3GPToolStripMenuItem.Checked = False
        MOVToolStripMenuItem.Checked = True
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "MOV")

        WAVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.white

        WMVToolStripMenuItem.BackgroundImage = My.Resources.white

        SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        MOVToolStripMenuItem.BackgroundImage = My.Resources.green4
    End Sub

    ''' <summary>
    ''' MPG selection, following the same sequence; only MPG gets green4 here.
    ''' </summary>
    Private Sub MPGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MPGToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "MPG"
        ToolStripDropDownButton1.Image = MPGToolStripMenuItem.Image
        WAVToolStripMenuItem.Checked = False
        MP3ToolStripMenuItem.Checked = False
        MP4ToolStripMenuItem.Checked = False
        SWFToolStripMenuItem.Checked = False
        FLVToolStripMenuItem.Checked = False
        _3GPToolStripMenuItem.Checked = False
        MPGToolStripMenuItem.Checked = True
        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "MPG")

        WAVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        _3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        FLVToolStripMenuItem.BackgroundImage = My.Resources.white
        MP4ToolStripMenuItem.BackgroundImage = My.Resources.white

        WMVToolStripMenuItem.BackgroundImage = My.Resources.white

        SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        MOVToolStripMenuItem.BackgroundImage = My.Resources.white
        MPGToolStripMenuItem.BackgroundImage = My.Resources.green4
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' MakeAcceleratorsVisible is called from Click, Enter, GotFocus and SelectedIndexChanged, so
    ''' one mouse click can run it several times.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        MakeAcceleratorsVisible()
    End Sub

    ''' <summary>
    ''' Dispatches on the double-clicked row. A click in the left strip opens Form5 with its
    ''' details, the "Load more..." row fetches further results, and any other row opens Form2 to
    ''' download it.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim entry As String = ""

        ' ListBox3 holds one entry per ListView1 row at the same index. Field 0 is a duration in
        ' seconds, and fields 1 and 2 are copied onto dialog labels. SelectedIndices(0) throws
        ' when no row is selected.
        entry = ListBox3.Items(ListView1.SelectedIndices(0))
        ' location1 holds the flag from the last MouseUp. In a double-click, the first click's
        ' MouseUp fires before DoubleClick, so the flag reflects where the row was clicked.
        If location1.Text = "1" Then
            ' Disposing the default instance makes the next reference to Form5 create a fresh
            ' form, so no state carries over from an earlier showing.
            Form5.Dispose()
            ' Each Split call rescans the entry; an entry with fewer than three fields throws an
            ' index error here.
            Form5.ToolStripStatusLabel3.Text = Split(entry, ":::")(2)
            Form5.id.Text = Split(entry, ":::")(1)
            Dim duration As String = ""
            Dim minutes As Long
            Dim seconds As Long = 0
            Dim lengthText As String = ""
            duration = Split(entry, ":::")(0)
            ' Example: "185" gives seconds = 5 and minutes = (185 - 5) / 60 = 3, shown as "03:05".
            ' Minutes are not capped, so 3725 gives "62:05". A non-numeric field 0 throws on this
            ' implicit conversion.
            seconds = duration Mod 60
            minutes = duration - seconds
            ' duration - seconds is always a multiple of 60, so this division is exact and
            ' converting back to Long loses nothing.
            minutes /= 60

            Dim minutesText As String = ""
            Dim secondsText As String = ""
            minutesText = CStr(minutes)
            secondsText = CStr(seconds)
            ' Only a single digit is padded, so 0 minutes becomes "00" while 100 minutes stays
            ' "100".
            If Len(minutesText) = 1 Then
                minutesText = "0" + minutesText
            End If
            If Len(secondsText) = 1 Then
                secondsText = "0" + secondsText
            End If
            lengthText = minutesText + ":" + secondsText
            Form5.ToolStripStatusLabel1.Text = "Duration: " + lengthText
            ' Modal. Exit Sub stops the details path from falling through to the sentinel check
            ' and the download dialog.
            Form5.ShowDialog()
            Exit Sub
        End If
        ' The last row of the list is a sentinel whose ListBox3 entry is exactly "Load more..."
        ' rather than a ":::"-separated entry.
        If entry = "Load more..." Then
            ' Disabling Timer2 stops a pending tick from hiding the progress bar while more
            ' results are requested.
            Timer2.Enabled = False
            ' The sentinel is removed from both lists so they stay index-aligned before loadmore
            ' runs.
            ListView1.Items(ListView1.Items.Count - 1).Remove()
            ListBox3.Items.RemoveAt(ListBox3.Items.Count - 1)


            loadmore()
            Exit Sub
        End If
        ' As with Form5, Dispose makes the next reference create a fresh Form2, and the
        ' assignments below then fill that new instance.
        Form2.Dispose()
        Form2.url1.Text = ""
    
        Form2.url2.Text = ""
        Form2.Label3.Text = ""
        Form2.Label2.Text = ""
        Form2.Label4.Text = ""
        Form2.ListBox1.Items.Clear()
        Form2.ListBox2.Items.Clear()
        Form2.TextBox1.Text = ""
        Form2.TextBox2.Text = ""
        Form2.url.Text = ""
        Form2.gelen.Text = ""
        Form2.toplam.Text = ""
        Form2.Text = "Downloading..."
        Form2.ProgressBar1.Value = 0
        Form2.Button3.Enabled = False
        Form2.Button2.Enabled = False
        Form2.cikis.Text = ""
        Form2.downloading.Text = "Connecting to host..."
        ' Field 2 goes to Label3, field 1 to Label2 and the raw duration in seconds to timee, with
        ' no minute formatting on this path.
        Form2.Label3.Text = Split(entry, ":::")(2)
        Form2.Label2.Text = Split(entry, ":::")(1)
        Form2.timee.Text = Split(entry, ":::")(0)
        Form2.TextBox3.Text = ""
        Form2.toplam.Text = ""

        ' The trial gate applies only while LinkLabel1 is visible. Form2 has already been filled
        ' before the gate, but it is shown only if the gate passes.
        If LinkLabel1.Visible = True Then
            Dim count As String = GetSetting("count", "count", "count", "")
            If count = "" Then
                ' An absent setting reads back as empty, and assigning 0 stores the string "0", so
                ' CLng below gets a number. A non-numeric stored value makes CLng throw.
                count = 0
            End If
            ' The comparison is strict: a stored 125 still opens Form2, while 126 shows the
            ' message and returns without showing it.
            If CLng(count) > 125 Then
                MsgBox("Your trial-period ended. Please purchase Super Easy MP3 Downloader to be able to continue using it. Thank you.")
                Exit Sub
            End If
        End If
        Form2.ShowDialog()


    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Index passed to GetWindowLong to read the window's style bits.
    ''' </summary>
    Private Const GWL_STYLE = (-16)

    ''' <summary>
    ''' Reads the ListView's native window style and reports whether the vertical-scrollbar style
    ''' bit is set. It reflects the Win32 state at the moment of the call.
    ''' </summary>
    Public Function HasVerticalScrollbar() As Boolean
        Dim ret As Boolean
        Dim nStyle As Long =
        GetWindowLong(ListView1.Handle, GWL_STYLE)

        ' &H200000 is the Win32 WS_VSCROLL style bit. The masked result is nonzero only when that
        ' bit is set, and VB converts nonzero to True.
        If nStyle And
            &H200000 Then
            ret = True
        Else
            ret = False
        End If
        Return ret
    End Function
    Private Sub ListView1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Enter
        MakeAcceleratorsVisible()
    End Sub

    Private Sub ListView1_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles ListView1.GiveFeedback

    End Sub

    Private Sub ListView1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.GotFocus
        MakeAcceleratorsVisible()
    End Sub
 

    ''' <summary>
    ''' DoubleBuffered is a protected Control property, so a subclass is needed to turn it on.
    ''' Buffered painting reduces flicker while many rows are added or redrawn.
    ''' </summary>
    Class ffListView
        Inherits ListView

        Public Sub New()
            Me.DoubleBuffered = True
        End Sub

    End Class

    ''' <summary>
    ''' The flag persists until the next MouseUp, so keyboard actions reuse the last mouse
    ''' position's choice.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' The leftmost 20 pixels are the area that selects the details dialog on double-click.
        If e.Location.X < 20 Then
            location1.Text = "1"
        Else
            location1.Text = "0"
        End If
    End Sub
    ''' <summary>
    ''' Fires for keyboard navigation as well as clicks, so the helper also runs when the selection
    ''' moves with the arrow keys.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        MakeAcceleratorsVisible()
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
