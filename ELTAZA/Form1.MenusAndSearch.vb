Imports System.Net
Imports System.Web
Imports System.Text
Imports System.Threading

Imports Microsoft.VisualBasic.FileIO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub WebBrowser1_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The first column is sized to the client width, minus the scrollbar width while a vertical
    ''' scrollbar is shown. For example, a client width of 600 with a 17-pixel scrollbar gives 583,
    ''' which keeps the column from spilling under the scrollbar.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If HasVerticalScrollbar() = False Then
            Me.ListView1.Columns(0).Width = Me.ClientRectangle.Width
        Else
            Me.ListView1.Columns(0).Width = Me.ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth
        End If

    End Sub

    ' registering code
    Private Sub AboutEquinoxVideoDownloaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutEquinoxVideoDownloaderToolStripMenuItem.Click
        ' The modifier keys held during the click choose the action. Ctrl shows the ID held in
        ' macaddress1. Shift stores Profile = "1", the same value Form1_Load checks, and hides the
        ' trial UI before showing About. With no modifier, only About is shown.
        If ((Control.ModifierKeys And Keys.Control) = Keys.Control) Then
            MsgBox("Your ID number is " + macaddress1.Text + ".", MsgBoxStyle.Information)
        Else
            If ((Control.ModifierKeys And Keys.Shift) = Keys.Shift) Then
                SaveSetting("Settings", "System", "Profile", "1")

                unregistered1.Visible = False
                LinkLabel1.Visible = False
                Me.Text = "Super Easy MP3 Downloader"

                showabout()
            Else
                showabout()
            End If
        End If


    End Sub
    ''' <summary>
    ''' UN stays empty while unregistered1 is visible, so the trial edition reads "Free trial
    ''' edition". When unregistered1 is hidden, UN holds the Windows user name.
    ''' </summary>
    Sub showabout()
        Dim CN As String = ""
        Dim UN As String = ""

        If unregistered1.Visible = False Then
            CN = Environ("computername")
            UN = System.Environment.UserName
        End If

        If UN = "" Then UN = "Free trial edition"

        If unregistered1.Visible = False Then UN = System.Environment.UserName

        MsgBox("Super Easy MP3 Downloader" + vbCrLf + "Version 1.2" + vbCrLf + vbCrLf + "Developed by Northwind Tools." + vbCrLf + vbCrLf + "Registered to:" + vbCrLf + UN + vbCrLf + vbCrLf + "For updates, please visit:" + vbCrLf + "www.vendor.example", MsgBoxStyle.Information)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the purchase page in the default browser, with the macaddress1 ID appended as the
        ' id query value.
        Process.Start("http://www.vendor.example/purchasenow.asp?v=11&id=" + macaddress1.Text)
    End Sub

    ''' <summary>
    ''' End stops the program at once, so form closing events are skipped.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Runs once, because the timer turns itself off first. Form2 is reset the same way as on a
    ''' list double-click, but its fields come from tagged pieces of URL.Text instead of ListBox3.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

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
        ' Each tag is followed by its value and closed by ";;;". For example,
        ' "x:::title:::Song;;;y" gives "Song". A missing tag makes the (1) index throw, because no
        ' error handler is active here.
        Form2.Label3.Text = Split(Split(URL.Text, ":::title:::")(1), ";;;")(0)
        Form2.Label2.Text = Split(Split(URL.Text, ":::video:::")(1), ";;;")(0)
        Form2.timee.Text = Split(Split(URL.Text, ":::time:::")(1), ";;;")(0)
        Form2.TextBox3.Text = ""
        Form2.toplam.Text = ""
        Form2.ShowDialog()

    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Uses the same column-width rule as Form1_Resize, applied when a resize starts.
    ''' </summary>
    Private Sub Form1_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        If HasVerticalScrollbar() = False Then
            Me.ListView1.Columns(0).Width = Me.ClientRectangle.Width
        Else
            Me.ListView1.Columns(0).Width = Me.ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth
        End If
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click

    End Sub

    Private Sub FileToolStripMenuItem_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FileToolStripMenuItem.DragEnter

    End Sub

    Private Sub FileToolStripMenuItem_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles FileToolStripMenuItem.GiveFeedback

    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub ToolStripTextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripTextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If ToolStripTextBox1.Text = "Enter your unlock-key to unlock" Then ToolStripTextBox1.Text = ""
    End Sub

    Private Sub ToolStripTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)


    End Sub

    Private Sub ToolStripTextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripTextBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click


        Me.ToolStripTextBox1.Text = "Enter your unlock-key to unlock"


    End Sub

    Private Sub ToolStripTextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub ToolStripTextBox1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click

    End Sub

    ''' <summary>
    ''' Clears the placeholder text on focus so the user types into an empty box. Any other text is
    ''' left as it is.
    ''' </summary>
    Private Sub ToolStripTextBox1_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.GotFocus
        If ToolStripTextBox1.Text = "Enter your unlock-key to unlock" Then ToolStripTextBox1.Text = ""
    End Sub

    Private Sub ToolStripTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        ' Pressing Enter passes the typed key to check2.
        If e.KeyCode = Keys.Enter Then check2(ToolStripTextBox1.Text)
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' Puts back the placeholder text that the focus handler clears.
        Me.ToolStripTextBox1.Text = "Enter your unlock-key to unlock"

    End Sub

    ''' <summary>
    ''' Completion handler for both a new search and loadmore. It appends feed entries to ListBox3
    ''' and ListView1 in step, keeps both lists index-aligned, and adds a "Load more..." marker when
    ''' the feed has a next page.
    ''' </summary>
    Private Sub AlertStringDownloaded(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)

        ' Resume Next is what makes the error check below work. On success e.Error is Nothing, so
        ' reading Message raises an error that is skipped, and errorText stays "".
        On Error Resume Next


        Dim minutes As Long
        Dim seconds As Long
        Dim rawTitle As String = ""
        Dim videoId As String = ""
        Dim duration As String = ""
        minutes = 0

        Dim minutesText As String = ""

        Dim secondsText As String = ""


        Dim errorText As String = ""

        errorText = e.Error.Message

        ' On failure the progress bar is reset and hidden, and the message is shown both in the
        ' status bar and in a box.
        If Not errorText = "" Then
            ToolStripStatusLabel1.Text = "An error occured. Please check your internet connection and try again."


            Timer2.Enabled = False

            ToolStripProgressBar1.Value = 0

            ToolStripProgressBar1.Visible = False

            MsgBox(ToolStripStatusLabel1.Text, MsgBoxStyle.Exclamation)

            Exit Sub

        End If

        TextBox2.Text = e.Result

        ToolStripProgressBar1.Value = 50


        Dim title As String = ""
        Dim entries As Object


        Dim lengthText As String = ""
        lengthText = ""
        title = ""
        Dim j As Integer


        ' Split on "<entry>" puts the feed header at index 0, which is why the loop starts at 1.
        ' An entry is used only if it has a duration, a text title and an id.
        entries = Split(TextBox2.Text, "<entry>")

        For i = 1 To UBound(entries)

            If InStr(entries(i), "duration='") > 0 Then

                If InStr(entries(i), "<title type='text'>") > 0 Then


                    If InStr(entries(i), "<id>") > 0 Then

                        videoId = Split(Split(entries(i), "<id>")(1), "</id>")(0)

                        rawTitle = Split(Split(entries(i), "<title type='text'>")(1), "</title>")(0)

                        ' Takes the text after the first "duration", then after "='", up to the
                        ' next quote. For example, "duration='185'" gives "185".
                        duration = Split(Split(Split(entries(i), "duration")(1), "='")(1), "'")(0)

                        ' Keeps the part of the id after "/videos/" and before any quote. This is
                        ' the value saved as field 1 of the ListBox3 entry.
                        videoId = Split(Split(videoId, "/videos/")(1), "'")(0)

                        ' Uses the same minutes:seconds padding as the details dialog. A
                        ' non-numeric duration fails in CDbl, Resume Next skips that step, and the
                        ' text is built from stale values.
                        seconds = CDbl(duration) Mod 60 ' saniye geri kalan

                        minutes = CDbl(duration) - seconds

                        minutes = minutes / 60


                        minutesText = ""
                        secondsText = ""

                        minutesText = CStr(minutes)
                        secondsText = CStr(seconds)

                        If Len(minutesText) = 1 Then minutesText = "0" & minutesText

                        If Len(secondsText) = 1 Then secondsText = "0" & secondsText

                        lengthText = minutesText + ":" + secondsText

                        ' Only "&amp;" is decoded. Other entities in the title stay as they are.
                        title = Replace(rawTitle, "&amp;", "&")



                        ' Skips entries whose id is already in ListBox3, such as an item repeated
                        ' on the next page. The marker entry was removed before loadmore ran, so
                        ' every entry checked here has a field 1.
                        For j = 0 To ListBox3.Items.Count - 1
                            If videoId = Split(ListBox3.Items(j), ":::")(1) Then
                                GoTo skipEntry
                            End If
                        Next


                        Dim row As ListViewItem
                        ' ListBox3 gets the raw "duration:::id:::title" entry, and ListView1 gets
                        ' the display text. Both are added together so their indices stay equal.
                        ListBox3.Items.Add(duration + ":::" + videoId + ":::" + title)

                        row = ListView1.Items.Add("", " " + lengthText + " - " + title, 0)


                        row.SubItems.Add(lengthText + " - " + title)
                    End If
skipEntry:
                End If
            End If
        Next


        If Not HasVerticalScrollbar() Then

            Me.ListView1.Columns(0).Width = Me.ClientRectangle.Width

        Else

            Me.ListView1.Columns(0).Width = Me.ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth

        End If


        ' The next-page link supplies the start index for loadmore. For example,
        ' "start-index=51&max-results=50" stores "51". The blue marker row is added to both lists
        ' as their last item.
        If InStr(e.Result, "<link rel='next'") > 0 Then

            STARTINDEX.Text = Split(Split(Split(e.Result, "<link rel='next'")(1), "start-index=")(1), "&")(0)

            Dim row As ListViewItem

            row = ListView1.Items.Add("Load more...")
            row.ForeColor = Color.Blue

            ListBox3.Items.Add("Load more...")
        End If


        ToolStripProgressBar1.Value = 100




        ' OSVersion text containing "NT 6.1" (Windows 7) shows the preview hint when rows exist.
        ' Every other version, and an empty list, shows "Done."
        If InStr(System.Environment.OSVersion.ToString, "NT 6.1") > 0 Then
            If ListView1.Items.Count <> 0 Then
                ToolStripStatusLabel1.Text = "Done. Double click the green arrow to preview an item."
            End If

            If ListView1.Items.Count = 0 Then
                ToolStripStatusLabel1.Text = "Done."
            End If
        End If

        If Not InStr(System.Environment.OSVersion.ToString, "NT 6.1") > 0 Then ToolStripStatusLabel1.Text = "Done."

        ' Timer2 hides the progress bar on its next tick.
        Timer2.Enabled = True

        If ListView1.Items.Count = 0 Then
            Label2.Visible = True
        End If


        ' Sends three Tab keystrokes to the active window, then selects the first row and focuses
        ' the list. With an empty list, Items(0) raises an error that Resume Next skips.
        SendKeys.Send("{Tab}")
        SendKeys.Send("{Tab}")
        SendKeys.Send("{Tab}")

        ListView1.Items(0).Selected = True

        ListView1.Focus()

    End Sub


    ''' <summary>
    ''' Parses the feed the same way as AlertStringDownloaded, but with no duplicate check, no "Load
    ''' more..." marker and no column resize. Rows are added through AddItemToListView.
    ''' </summary>
    Private Sub AlertStringDownloadeda(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)

        On Error Resume Next


        Dim minutes As Long
        Dim seconds As Long
        Dim rawTitle As String = ""
        Dim videoId As String = ""
        Dim duration As String = ""
        minutes = 0

        Dim minutesText As String = ""

        Dim secondsText As String = ""


        Dim errorText As String = ""

        errorText = e.Error.Message

        If Not errorText = "" Then
            Timer2.Enabled = False

            ToolStripProgressBar1.Value = 0

            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = "An error occured. Please check your internet connection and try again."


            MsgBox(ToolStripStatusLabel1.Text, MsgBoxStyle.Exclamation)

            Exit Sub

        End If

        TextBox2.Text = ""

        TextBox2.Text = e.Result


        Dim title As String = ""
        Dim entries As Object

        Dim lengthText As String = ""
        lengthText = ""
        title = ""

        entries = Split(TextBox2.Text, "<entry>")

        For i = 1 To UBound(entries)

            If InStr(entries(i), "duration='") > 0 Then

                If InStr(entries(i), "<title type='text'>") > 0 Then


                    If InStr(entries(i), "<id>") > 0 Then

                        videoId = Split(Split(entries(i), "<id>")(1), "</id>")(0)

                        rawTitle = Split(Split(entries(i), "<title type='text'>")(1), "</title>")(0)

                        duration = Split(Split(Split(entries(i), "duration")(1), "='")(1), "'")(0)

                        videoId = Split(Split(videoId, "/videos/")(1), "'")(0)

                        seconds = CDbl(duration) Mod 60 ' saniye geri kalan

                        minutes = CDbl(duration) - seconds

                        minutes = minutes / 60


                        minutesText = ""
                        secondsText = ""

                        minutesText = CStr(minutes)
                        secondsText = CStr(seconds)

                        If Len(minutesText) = 1 Then minutesText = "0" & minutesText

                        If Len(secondsText) = 1 Then secondsText = "0" & secondsText

                        lengthText = minutesText + ":" + secondsText

                        title = Replace(rawTitle, "&amp;", "&")


                        ListBox3.Items.Add(duration + ":::" + videoId + ":::" + title)

                        AddItemToListView(lengthText, title)


                    End If
                End If
            End If
        Next

        ToolStripProgressBar1.Value = 100


        ToolStripStatusLabel1.Text = "Done."


        Timer2.Enabled = True

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Fetches the next 50 results for the query stored in ARANAN, starting at STARTINDEX. Because
    ''' of this, the original search continues even if TextBox1 has changed since. The results go to
    ''' AlertStringDownloaded, which appends them without clearing the lists.
    ''' </summary>
    Private Sub loadmore()
        Dim query As String = ""
        query = "/feeds/api/videos?max-results=50&q=" + HttpUtility.UrlEncode(ARANAN.Text) + "&start-index=" + STARTINDEX.Text

        On Error Resume Next

        Dim address As String

        address = "http://gdata.youtube.com" + query

        Dim client As New System.Net.WebClient
        AddHandler client.DownloadStringCompleted, AddressOf AlertStringDownloaded
        client.Encoding = System.Text.Encoding.UTF8

        Dim uri As New System.Uri(address)

        ' DownloadStringAsync returns at once, so the progress bar and status text below are set
        ' while the request is still running.
        client.DownloadStringAsync(uri)


        ToolStripProgressBar1.Value = 0

        ToolStripProgressBar1.Visible = True

        ToolStripStatusLabel1.Text = "Searching..."
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        ' A query of only spaces is not sent. Instead its text is selected so the user can retype
        ' it.
        If Replace(TextBox1.Text, " ", "") = "" Then
            TextBox1.SelectionStart = 0
            TextBox1.SelectionLength = Len(TextBox1.Text)
            TextBox1.Focus()
            Exit Sub
        End If


        Timer2.Enabled = False
        ToolStripProgressBar1.Visible = True
        ToolStripProgressBar1.Value = 0
        ToolStripStatusLabel1.Text = "Searching..."
        ' ARANAN keeps the submitted query for loadmore.
        ARANAN.Text = TextBox1.Text
        Timer2.Enabled = False

        Label2.Visible = False
        ' Both lists are cleared together so they start index-aligned for the new results.
        ListView1.Items.Clear()
        ListBox3.Items.Clear()
        TextBox2.Text = ""

        Dim query As String = ""
        ' The query is URL-encoded, and each page holds at most 50 results. No start index is
        ' sent, so the feed starts from its first result.
        query = "/feeds/api/videos?max-results=50&q=" + HttpUtility.UrlEncode(ARANAN.Text)

        On Error Resume Next

        Dim address As String

        address = "http://gdata.youtube.com" + query

        Dim client As New System.Net.WebClient
        AddHandler client.DownloadStringCompleted, AddressOf AlertStringDownloaded
        client.Encoding = System.Text.Encoding.UTF8
        Dim uri As New System.Uri(address)

        client.DownloadStringAsync(uri)

    End Sub

    Private Sub ToolStripStatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sets the drop-down text and image, checks WAV and paints it green4, paints the other items
    ''' white, and saves "WAV" as the Format setting last.
    ''' </summary>
    Private Sub WAVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WAVToolStripMenuItem.Click
        Me.ToolStripDropDownButton1.Text = "WAV"
        Me.ToolStripDropDownButton1.Image = Me.WAVToolStripMenuItem.Image
        Me.WAVToolStripMenuItem.Checked = True
        Me.MP3ToolStripMenuItem.Checked = False
        Me._3GPToolStripMenuItem.Checked = False
        Me.FLVToolStripMenuItem.Checked = False
        Me.MP4ToolStripMenuItem.Checked = False
        Me.SWFToolStripMenuItem.Checked = False

        Me.MPGToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.WAVToolStripMenuItem.BackgroundImage = My.Resources.green4
        Me.MP3ToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.WMAToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.MOVToolStripMenuItem.BackgroundImage = My.Resources.white
        Me._3GPToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.FLVToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.MP4ToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.SWFToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.WMVToolStripMenuItem.BackgroundImage = My.Resources.white


        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "WAV")
    End Sub


    ''' <summary>
    ''' Same steps as the WAV handler, for MP3. This saved value is also the default that Form1_Load
    ''' writes on a first run.
    ''' </summary>
    Private Sub MP3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MP3ToolStripMenuItem.Click
        Me.ToolStripDropDownButton1.Text = "MP3"
        Me.ToolStripDropDownButton1.Image = Me.MP3ToolStripMenuItem.Image
        Me.WAVToolStripMenuItem.Checked = False
        Me.FLVToolStripMenuItem.Checked = False
        Me.MP3ToolStripMenuItem.Checked = True
        Me.MP4ToolStripMenuItem.Checked = False
        Me._3GPToolStripMenuItem.Checked = False
        Me.SWFToolStripMenuItem.Checked = False

        Me.MPGToolStripMenuItem.BackgroundImage = My.Resources.white

        SaveSetting("Handy Downloader", "Handy Downloader", "Format", "MP3")

        Me.WMVToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.WAVToolStripMenuItem.BackgroundImage = My.Resources.white

        Me.MP3ToolStripMenuItem.BackgroundImage = My.Resources.green4

        Me.WMAToolStripMenuItem.BackgroundImage = My.Resources.white

        Me._3GPToolStripMenuItem.BackgroundImage = My.Resources.white

        Me.FLVToolStripMenuItem.BackgroundImage = My.Resources.white

        Me.MP4ToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.MOVToolStripMenuItem.BackgroundImage = My.Resources.white
        Me.SWFToolStripMenuItem.BackgroundImage = My.Resources.white
    End Sub

End Class
