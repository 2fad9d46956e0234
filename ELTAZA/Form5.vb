' Fetches a YouTube video's stream list over a hand-built HTTP request and previews it in the
' Windows Media Player control. Timer1 opens the socket, ConnectEvent sends the get_video_info
' request for id.Text, DataArrival gathers the reply in TextBox1, and CloseEvent parses it once
' the server closes the connection. Parsing fills ListBox1 with stream URLs and ListBox2 with
' their itags, index-aligned. The URLs for itags 18, 22, 37 and 38 are kept in Label4, Label1,
' Label2 and Label3, and the quality menu plays from there. Without itag 18 the form reports the
' media unplayable and closes.
Imports System.Web
Imports System.Media

Public Class Form5
    

    Private Sub AxWindowsMediaPlayer1_Disconnect(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_DisconnectEvent) Handles AxWindowsMediaPlayer1.Disconnect

    End Sub

    Private Sub AxWindowsMediaPlayer1_EndOfStream(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_EndOfStreamEvent) Handles AxWindowsMediaPlayer1.EndOfStream

    End Sub

    Private Sub AxWindowsMediaPlayer1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer1.Enter

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turns the timer off first so the connection is opened once, not on every tick.
        Timer1.Enabled = False
        AxWinsock1.Connect("www.youtube.com", 80)
    End Sub

    Private Sub AxWinsock1_CloseEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxWinsock1.CloseEvent
        ' Runs when the server ends the reply, which the "Connection: close" header asks for, so
        ' TextBox1 then holds the whole response.
        AxWinsock1.Close()
        ' Decoded twice because the stream map sits URL-encoded inside an already URL-encoded
        ' field.
        TextBox1.Text = HttpUtility.UrlDecode(TextBox1.Text)
        TextBox1.Text = HttpUtility.UrlDecode(TextBox1.Text)
        ' Each piece after splitting on ",url=" is one stream entry. ListBox1 gets its URL and
        ' ListBox2 its itag, so the two lists stay index-aligned. A piece without an itag (a reply
        ' with no streams, such as one for a video no longer available) gets an empty itag.
        Dim fileurl As Object = Split(TextBox1.Text, ",url=")
        For i = 0 To UBound(fileurl)
            ' The first entry still carries the field name as a prefix, so its URL is the text
            ' after it. Later entries start with the URL and end at "&type=".
            If InStr(Split(fileurl(i), "&type=")(0), "url_encoded_fmt_stream_map=url=") > 0 Then
                ListBox1.Items.Add(Split(Split(fileurl(i), "&type=")(0), "url_encoded_fmt_stream_map=url=")(1))
                ListBox2.Items.Add(Split(Split(Split(fileurl(i) & "&itag=", "&itag=")(1), ";")(0), "&")(0))
            End If
            If InStr(Split(fileurl(i), "&type=")(0), "url_encoded_fmt_stream_map=url=") <= 0 Then
                ListBox1.Items.Add(Split(fileurl(i), "&type=")(0))
                ListBox2.Items.Add(Split(Split(Split(fileurl(i) & "&itag=", "&itag=")(1), ";")(0), "&")(0))
            End If
        Next i
        Dim n720p As String
        Dim n1080p As String
        Dim n4096p As String
        Dim nMp4 As String
        ' "00" marks a missing format. A found index becomes a one-digit-or-more string such as
        ' "0" or "5", so index 0 is still told apart. When an itag repeats, the last match wins.
        nMp4 = "00"
        n720p = "00"
        n1080p = "00"
        n4096p = "00"
        For i = 0 To ListBox2.Items.Count - 1
            If (ListBox2.Items(i) = "18") Then nMp4 = i
            If (ListBox2.Items(i) = "22") Then n720p = i
            If (ListBox2.Items(i) = "37") Then n1080p = i
            If (ListBox2.Items(i) = "38") Then n4096p = i
        Next
        If (n720p <> "00") Then
            HD720pToolStripMenuItem.Visible = True
            HD720pToolStripMenuItem.Enabled = True
        End If
        If (n1080p <> "00") Then
            HD1080pToolStripMenuItem.Visible = True
            HD1080pToolStripMenuItem.Enabled = True
        End If
        If (n4096p <> "00") Then
            HD4096pToolStripMenuItem.Visible = True
            HD4096pToolStripMenuItem.Enabled = True

        End If
        ' A missing format's "00" converts to index 0 here, so its label holds the first entry's
        ' URL. The menu item for it stays hidden.
        Label1.Text = ListBox1.Items(n720p)
        Label2.Text = ListBox1.Items(n1080p)
        Label3.Text = ListBox1.Items(n4096p)
        Label4.Text = ListBox1.Items(nMp4)
        StatusStrip2.Visible = True
        ToolStripStatusLabel5.Visible = True
        ToolStripDropDownButton1.Visible = True

        ' Joining the three strings gives "000000" only when all three are "00". Any found index
        ' shortens or alters the result, so the HD selector hides only when no HD stream exists.
        If (n720p + n1080p + n4096p = "000000") Then
            ToolStripDropDownButton1.Enabled = False
            ToolStripDropDownButton1.Visible = False
            ToolStripStatusLabel4.Visible = True
            ToolStripStatusLabel5.Text = ""
        Else
            ToolStripDropDownButton1.Enabled = True
            ToolStripDropDownButton1.Visible = True
            ToolStripStatusLabel5.Text = "Preview quality:"
            ToolStripStatusLabel4.Visible = False
        End If
        ' Exit Sub keeps the player from being given a URL after the form starts closing.
        If (nMp4 = "00") Then
            MsgBox("This media is not previewable. Please try a different media.", MsgBoxStyle.Exclamation)
            Me.Close()
            Exit Sub
        End If
        url.Text = ListBox1.Items(nMp4)
        AxWindowsMediaPlayer1.URL = url.Text
    End Sub
 
    Private Sub AxWinsock1_ConnectEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxWinsock1.ConnectEvent
        ' The video id is placed in the query string exactly as typed in id.Text.
        Dim request As String = "GET /get_video_info?video_id=" & id.Text & "&el=profilepage&ps=default HTTP/1.1" & vbCrLf
        request &= "Host: www.youtube.com" & vbCrLf
        request &= "User-Agent: Mozilla 4.0" & vbCrLf
        request &= "Accept: */*" & vbCrLf
        request &= "Connection: close" & vbCrLf
        request &= vbCrLf
        AxWinsock1.SendData(request & vbCrLf)
    End Sub

    Private Sub AxWinsock1_DataArrival(ByVal sender As System.Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles AxWinsock1.DataArrival
        Dim s_ As String = ""
        ' Takes up to 100000 characters per event. A long reply arrives in several events, so each
        ' chunk is appended.
        AxWinsock1.GetData(s_, VariantType.String, 100000)
        TextBox1.AppendText(s_)
        ' The control characters are stripped from the whole accumulated text after every chunk,
        ' not just from the new one.
        TextBox1.Text = Replace(TextBox1.Text, Chr(2), String.Empty)
        TextBox1.Text = Replace(TextBox1.Text, Chr(3), String.Empty)
    End Sub

    Private Sub Form5_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed


    End Sub

    Private Sub Form5_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors from disposing during the close are ignored.
        On Error Resume Next
        Me.Dispose()
    End Sub

    Private Sub Form5_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub ToolStripStatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       
    End Sub

    ''' <summary>
    ''' Each quality item clears the other three checks so only one shows as selected, then switches
    ''' playback to the URL parked in its label.
    ''' </summary>
    Private Sub HD720pToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HD720pToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "HD (720p)"
        HD4096pToolStripMenuItem.Checked = False
        HD1080pToolStripMenuItem.Checked = False
        HD720pToolStripMenuItem.Checked = True
        StandardToolStripMenuItem.Checked = False
        AxWindowsMediaPlayer1.URL = Label1.Text

    End Sub

    Private Sub HD1080pToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HD1080pToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "HD (1080p)"
        HD4096pToolStripMenuItem.Checked = False
        HD1080pToolStripMenuItem.Checked = True
        HD720pToolStripMenuItem.Checked = False
        StandardToolStripMenuItem.Checked = False
        AxWindowsMediaPlayer1.URL = Label2.Text

    End Sub

    Private Sub HD4096pToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HD4096pToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "HD (4096p)"
        HD4096pToolStripMenuItem.Checked = True
        HD1080pToolStripMenuItem.Checked = False
        HD720pToolStripMenuItem.Checked = False
        StandardToolStripMenuItem.Checked = False
        AxWindowsMediaPlayer1.URL = Label3.Text
    End Sub

    ''' <summary>
    ''' Returns to the itag 18 URL, which is also what playback starts with.
    ''' </summary>
    Private Sub StandardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandardToolStripMenuItem.Click
        ToolStripDropDownButton1.Text = "Standard"
        HD4096pToolStripMenuItem.Checked = False
        HD1080pToolStripMenuItem.Checked = False
        HD720pToolStripMenuItem.Checked = False
        StandardToolStripMenuItem.Checked = True
        AxWindowsMediaPlayer1.URL = Label4.Text

    End Sub

    Private Sub StatusStrip3_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip3.ItemClicked

    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub AxWindowsMediaPlayer1_ErrorEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer1.ErrorEvent

    End Sub

    Private Sub AxWindowsMediaPlayer1_MediaError(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_MediaErrorEvent) Handles AxWindowsMediaPlayer1.MediaError

    End Sub

    Private Sub AxWindowsMediaPlayer1_Warning(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_WarningEvent) Handles AxWindowsMediaPlayer1.Warning

    End Sub

    ''' <summary>
    ''' Closes the form the same way Button1 does.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

End Class
