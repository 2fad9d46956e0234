' Lets the user pick one quality variant of a link already loaded in Form2, or cancel. Each button
' caption names a variant. The click handler reads that variant's list index from hd1, hd2, hd3 or
' regular, copies the matching entry of Form2.ListBox1 into Form2.url, and splits it into host
' (url1) and path (url2). HD choices also show Form2's PictureBox1 and Label7 with the resolution,
' while regular hides them. A completed pick sets cikis to "1" before closing, and FormClosing
' reads that flag to decide whether Form2 must be torn down too.
Imports AxMSWinsockLib
Imports System.Web
Public Class Form4

    ''' <summary>
    ''' cikis works as a flag. "1" means the dialog is closing after a choice, or after
    ''' CommandLinkButton2 has already cleaned up Form2. Any other value, such as closing from the
    ''' title bar, clears Form2's quality badge and closes and disposes Form2.
    ''' </summary>
    Private Sub Form4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cikis.Text = "1" Then
        Else
            Form2.PictureBox1.Visible = False
            Form2.Label7.Visible = False
            Form2.Label7.Text = ""
            Form2.Close()
            Form2.Dispose()
        End If
    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Caption matching uses InStr, so a caption like "Download 1080p" picks the 1080 branch. The
    ''' checks are separate If blocks, not ElseIf, so every label found in the caption runs in
    ''' order, and the last one decides url, url1, url2 and the badge.
    ''' </summary>
    Private Sub CommandLinkButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLinkButton4.Click
        If InStr(CommandLinkButton4.Text, "720") > 0 Then
            ' Items takes an integer index, so hd1.Text must hold a number within ListBox1's
            ' range. Text "2" picks the third entry, while non-numeric or out-of-range text
            ' throws.
            Form2.url.Text = Form2.ListBox1.Items(hd1.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            ' url1 must be assigned before this split because it is the separator. Splitting the
            ' same URL on "host.example" leaves "/v/a.mp4" at index 1, which becomes the path.
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            ' The badge on Form2 shows the chosen resolution; the regular branch hides and empties
            ' it instead.
            Form2.Label7.Text = "720p"
        End If

        If InStr(CommandLinkButton4.Text, "1080") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd2.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "1080p"
        End If

        If InStr(CommandLinkButton4.Text, "4096") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd3.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "4096p"
        End If
        If InStr(CommandLinkButton4.Text, "regular") > 0 Then
            ' regular.Text holds the list index of the non-HD entry. The badge is hidden because
            ' no resolution label applies.
            Form2.url.Text = Form2.ListBox1.Items(regular.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = False
            Form2.Label7.Visible = False
            Form2.Label7.Text = ""
        End If

        ' Cancel closes Form2 without setting cikis, so the Me.Close below also runs FormClosing's
        ' branch that tears Form2 down.
        If InStr(CommandLinkButton4.Text, "Cancel") > 0 Then
            Form2.Close()
            Form2.Dispose()
            Me.Close()

            Exit Sub
        End If

        ' Reached only when the caption lacks "Cancel". Marking cikis as "1" keeps FormClosing
        ' from closing Form2, which now holds the chosen URL.
        cikis.Text = "1"
        Me.Close()


    End Sub




    ''' <summary>
    ''' Acts only when the caption is exactly "Cancel"; any other caption does nothing. cikis is set
    ''' before Form2 is cleaned up, so FormClosing does not repeat the teardown.
    ''' </summary>
    Private Sub CommandLinkButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLinkButton2.Click
        If CommandLinkButton2.Text = "Cancel" Then
            cikis.Text = "1"
            Form2.PictureBox1.Visible = False
            Form2.Label7.Visible = False
            Form2.Label7.Text = ""
            Form2.Close()
            Form2.Dispose()
            Me.Close()
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Same caption-driven selection as CommandLinkButton4, read from CommandLinkButton1.Text, so
    ''' whichever button shows a given label produces the same Form2 state.
    ''' </summary>
    Private Sub CommandLinkButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLinkButton1.Click

        If InStr(CommandLinkButton1.Text, "720") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd1.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "720p"
        End If

        If InStr(CommandLinkButton1.Text, "1080") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd2.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "1080p"
        End If

        If InStr(CommandLinkButton1.Text, "4096") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd3.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "4096p"
        End If
        If InStr(CommandLinkButton1.Text, "regular") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(regular.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = False
            Form2.Label7.Visible = False
            Form2.Label7.Text = ""
        End If

        If InStr(CommandLinkButton1.Text, "Cancel") > 0 Then
            Form2.Close()
            Form2.Dispose()
            Me.Close()

            Exit Sub
        End If


        ' As in the other handlers, this flag tells FormClosing to leave Form2 open once a variant
        ' has been chosen.
        cikis.Text = "1"

        Me.Close()


    End Sub

    ''' <summary>
    ''' Same logic again, keyed on CommandLinkButton3's own caption.
    ''' </summary>
    Private Sub CommandLinkButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLinkButton3.Click
        If InStr(CommandLinkButton3.Text, "720") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd1.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "720p"
        End If

        If InStr(CommandLinkButton3.Text, "1080") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd2.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "1080p"
        End If

        If InStr(CommandLinkButton3.Text, "4096") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd3.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "4096p"
        End If
        If InStr(CommandLinkButton3.Text, "regular") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(regular.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = False
            Form2.Label7.Visible = False
            Form2.Label7.Text = ""
        End If

        If InStr(CommandLinkButton3.Text, "Cancel") > 0 Then
            Form2.Close()
            Form2.Dispose()
            Me.Close()

            Exit Sub
        End If

        cikis.Text = "1"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks only the three HD labels and Cancel. A caption with none of them, including
    ''' "regular", leaves Form2's URL fields untouched and just marks cikis and closes.
    ''' </summary>
    Private Sub CommandLinkButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLinkButton5.Click
        If InStr(CommandLinkButton5.Text, "720") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd1.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "720p"
        End If

        If InStr(CommandLinkButton5.Text, "1080") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd2.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "1080p"
        End If

        If InStr(CommandLinkButton5.Text, "4096") > 0 Then
            Form2.url.Text = Form2.ListBox1.Items(hd3.Text)
            Form2.url1.Text = ""
            Form2.url2.Text = ""
            Form2.url1.Text = Split(Split(Form2.url.Text, "//")(1), "/")(0)
            Form2.url2.Text = Split(Form2.url.Text, Form2.url1.Text)(1)
            Form2.PictureBox1.Visible = True
            Form2.Label7.Visible = True
            Form2.Label7.Text = "4096p"
        End If

        If InStr(CommandLinkButton5.Text, "Cancel") > 0 Then
            Form2.Close()
            Form2.Dispose()
            Me.Close()

            Exit Sub
        End If

        ' Setting the flag here keeps Form2 and its selected URL alive when this dialog closes.
        cikis.Text = "1"
        Me.Close()
    End Sub
End Class
