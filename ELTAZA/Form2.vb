Imports System.Net
Imports System.Web
''' <summary>
''' Download dialog. Form1 resets it and fills Label2 (video id), Label3 (title) and timee (length
''' in seconds) before showing it; Form4 sets url, url1 and url2 when the video has HD versions.
''' TextBox1 holds the video info, TextBox2 the downloaded .mp4, TextBox3 the result and Label4
''' the output format.
''' </summary>
Public Class Form2

    ''' <summary>
    ''' One client serves both the info request and the file download, and WithEvents routes each
    ''' stage's completion to its own handler below.
    ''' </summary>
    Private WithEvents client As WebClient

    Private Sub Form2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The client is created only once the form is shown, so FormClosing checks it for Nothing
        ' before cancelling.
        client = New WebClient
        client.DownloadStringAsync(New Uri("http://www.youtube.com/get_video_info?video_id=" & Label2.Text))
    End Sub

    ''' <summary>
    ''' Reads the streams the way Form5's AxWinsock1_CloseEvent does: ListBox1 gets each address
    ''' and ListBox2 its itag, index-aligned.
    ''' </summary>
    Private Sub client_DownloadStringCompleted(ByVal sender As Object, ByVal e As DownloadStringCompletedEventArgs) Handles client.DownloadStringCompleted
        ' FormClosing is the only place that cancels, so a cancelled result is dropped silently
        ' while the form closes.
        If e.Cancelled Then Exit Sub
        If e.Error IsNot Nothing Then
            failed()
            Exit Sub
        End If
        ' Decoding twice turns the nested stream map into plain text, so the ",url=" and "&itag="
        ' markers can be found by plain string search.
        TextBox1.Text = HttpUtility.UrlDecode(HttpUtility.UrlDecode(e.Result))
        Dim fileurl As Object = Split(TextBox1.Text, ",url=")
        For i = 0 To UBound(fileurl)
            ' The address ends at "&type="; a piece without it is kept whole.
            Dim address As String = Split(fileurl(i), "&type=")(0)
            If InStr(address, "url_encoded_fmt_stream_map=url=") > 0 Then address = Split(address, "url_encoded_fmt_stream_map=url=")(1)
            ' Pieces with no itag are skipped, so an index in ListBox2 always matches the same
            ' index in ListBox1.
            If InStr(fileurl(i), "&itag=") > 0 Then
                ListBox1.Items.Add(address)
                ' The itag is cut at the first ";" and then at the first "&"; "22&sig=x" gives
                ' "22".
                ListBox2.Items.Add(Split(Split(Split(fileurl(i), "&itag=")(1), ";")(0), "&")(0))
            End If
        Next i
        ' IndexOf gives -1 when there is no itag 18, and chooseversion hides the regular button on
        ' that value.
        Dim regular As Integer = ListBox2.Items.IndexOf("18")
        If ListBox2.Items.Contains("22") Or ListBox2.Items.Contains("37") Or ListBox2.Items.Contains("38") Then
            chooseversion(regular)
            ' An empty url after the modal Form4 closes means no version was picked, so nothing is
            ' downloaded.
            If url.Text = "" Then Exit Sub
        ElseIf regular >= 0 Then
            url.Text = ListBox1.Items(regular)
        Else
            MsgBox("This media is not downloadable. Please try a different media.", MsgBoxStyle.Exclamation)
            Close()
            Exit Sub
        End If
        ' The file goes into the temp folder that Form1 empties on closing, named by the
        ' lowercased id; id "AbC" gives ...\handydownloader10\abc.mp4.
        TextBox2.Text = IO.Path.Combine(Environ("tmp"), "handydownloader10", LCase(Label2.Text) & ".mp4")
        downloading.Text = "Downloading..."
        client.DownloadFileAsync(New Uri(url.Text), TextBox2.Text)
    End Sub

    ''' <summary>
    ''' Fills Form4's hidden index labels and gives its buttons, from the bottom up, one caption per
    ''' HD version there is; the highest stands on top.
    ''' </summary>
    Private Sub chooseversion(ByVal regular As Integer)
        ' Disposing the default instance makes the next Form4 reference build a fresh form, so
        ' captions and hidden buttons from an earlier video do not carry over.
        Form4.Dispose()
        Dim buttons As CommandLinkButton() = {Form4.CommandLinkButton3, Form4.CommandLinkButton4, Form4.CommandLinkButton5}
        Dim indexes As Label() = {Form4.hd1, Form4.hd2, Form4.hd3}
        Dim itags As String() = {"22", "37", "38"}
        Dim captions As String() = {"Download the HD version (720p)", "Download the full HD version (1080p)", "Download the 4096p version"}
        ' b counts filled buttons; with itags 22 and 38 present, CommandLinkButton3 gets the 720p
        ' caption, CommandLinkButton4 the 4096p one, and CommandLinkButton5 is hidden.
        Dim b As Integer = 0
        For q = 0 To 2
            If ListBox2.Items.Contains(itags(q)) Then
                ' The index labels follow itag position, not button position, so hd3 always holds
                ' the index of itag 38 whichever button shows its caption.
                indexes(q).Text = ListBox2.Items.IndexOf(itags(q))
                buttons(b).Text = captions(q)
                b += 1
            End If
        Next
        For q = b To 2
            buttons(q).Visible = False
        Next
        ' regular may be -1, in which case the regular button is hidden.
        Form4.regular.Text = regular
        Form4.CommandLinkButton1.Text = "Download the regular version"
        Form4.CommandLinkButton1.Visible = regular >= 0
        Form4.CommandLinkButton2.Text = "Cancel"
        Form4.ShowDialog(Me)
    End Sub

    Private Sub client_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        ' DownloadStringAsync raises this event too, and TextBox2 is set only just before the file
        ' download, so progress from the info request is skipped.
        If TextBox2.Text = "" Then Exit Sub
        gelen.Text = e.BytesReceived
        toplam.Text = e.TotalBytesToReceive
        ProgressBar1.Value = e.ProgressPercentage
        downloading.Text = "Downloading... " & e.ProgressPercentage & "%"
    End Sub

    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        If e.Cancelled Then Exit Sub
        If e.Error IsNot Nothing Then
            failed()
            Exit Sub
        End If
        ' The format setting defaults to MP3 when it was never saved.
        Label4.Text = GetSetting("Handy Downloader", "Handy Downloader", "Format", "MP3")
        If Label4.Text = "MP4" Then
            TextBox3.Text = TextBox2.Text
            done()
            Exit Sub
        End If
        ' With WAV, ...\abc.mp4 becomes ...\abc.WAV.
        TextBox3.Text = Replace(TextBox2.Text, ".mp4", "." & Label4.Text)
        ProgressBar1.Value = 0
        downloading.Text = "Converting to " & Label4.Text & "..."
        ' conv2.exe is looked for beside the running assembly and gets one argument such as
        ' ...\abc.mp4@@@@MP3; it is not waited on, so Timer1 polls its files instead.
        Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "conv2.exe"), TextBox2.Text & "@@@@" & Label4.Text)
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' conv2 keeps one "name_hh:mm:ss.dat" file for the time it has reached, and writes name.txt
    ''' when it is done.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim name As String = Replace(TextBox2.Text, ".mp4", "")
        If IO.File.Exists(name & ".txt") Then
            Timer1.Enabled = False
            done()
            Exit Sub
        End If
        Dim prefix As String = IO.Path.GetFileName(name) & "_"
        Dim newest As String = ""
        ' The .dat file written most recently is taken as the position conv2 has reached.
        For Each dat As String In IO.Directory.GetFiles(IO.Path.GetDirectoryName(TextBox2.Text), prefix & "*.dat")
            If newest = "" OrElse IO.File.GetLastWriteTime(dat) > IO.File.GetLastWriteTime(newest) Then newest = dat
        Next
        ' Without a .dat file or a positive length the bar cannot be scaled, so this tick waits.
        If newest = "" Or Val(timee.Text) <= 0 Then Exit Sub
        ' abc_00:01:30 loses its prefix abc_ and splits into 00, 01 and 30.
        Dim reached As Object = Split(Replace(IO.Path.GetFileNameWithoutExtension(newest), prefix, ""), ":")
        If UBound(reached) <> 2 Then Exit Sub
        ' 90 seconds into a 180-second video gives 50; Min keeps an overrun at 100.
        ProgressBar1.Value = Math.Min(100, (Val(reached(0)) * 3600 + Val(reached(1)) * 60 + Val(reached(2))) * 100 / Val(timee.Text))
        downloading.Text = "Converting to " & Label4.Text & "... " & ProgressBar1.Value & "%"
    End Sub

    Private Sub done()
        ' A running count of completed downloads; an empty value on first use counts as 0.
        Dim count As String = GetSetting("count", "count", "count", "")
        If count = "" Then count = 0
        SaveSetting("count", "count", "count", CLng(count) + 1)
        ProgressBar1.Value = 100
        downloading.Text = "Completed."
        Text = "Completed"
        Button3.Enabled = True
        Button2.Enabled = True
        cikis.Text = "1"
    End Sub

    Private Sub failed()
        MsgBox("An error occured. Please check your internet connection and try again.", MsgBoxStyle.Exclamation)
        ' Closing runs FormClosing, which stops the timer and cancels the client.
        Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim save As New SaveFileDialog
        ' Title Song with result abc.MP3 suggests Song.mp3.
        save.FileName = Label3.Text & IO.Path.GetExtension(TextBox3.Text).ToLower
        save.Filter = Label4.Text & " files|*" & IO.Path.GetExtension(TextBox3.Text).ToLower
        If save.ShowDialog(Me) = DialogResult.OK Then
            IO.File.Copy(TextBox3.Text, save.FileName, True)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stopping the timer ends polling, and CancelAsync makes any pending completion handler
        ' see Cancelled and return.
        Timer1.Enabled = False
        If client IsNot Nothing Then client.CancelAsync()
    End Sub

End Class
