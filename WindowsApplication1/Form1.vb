Public Class Form1

    Dim ext1 As String = ""
    Dim cmd As String = ""
    Dim shortname1 As String = ""
    Dim shortname2 As String = ""
    Dim yenicmd As String = ""
    Dim cdler As String = ""
    Dim cevirme As String = ""
    Dim batchId As Integer = 0

    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Hide()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' For a temp folder on drive C this gives "Example Vendor", and the next line gives
        ' "Example Media Tool".
        shortname1 = Split(Split(Environ("tmp"), ":")(0) & ":\Example Vendor", ":\")(1)
        shortname2 = Split(Split(Environ("tmp"), ":")(0) & ":\Example Vendor\Example Media Tool", shortname1 + "\")(1)

        ' The command line must be "<path>@@@@<EXT>". Without the separator this line throws,
        ' because On Error Resume Next is only set further down.
        ext1 = Split(Command(), "@@@@")(1)
        cmd = Split(Command(), "@@@@")(0)
        ' The extension is spelled in lower case, so that the replaces below find ".MP4" too and
        ' no output or log is named as the input.
        cmd = Replace(cmd, ".mp4", ".mp4", , , CompareMethod.Text)
        Dim maksbit As String = "1200k"
        On Error Resume Next

        ' Replace is case-sensitive, so lowercasing lets ".MP4" map to ".bat" too.
        yenicmd = LCase(cmd)
        Kill(Replace(yenicmd, ".mp4", ".bat"))

        ' Extra "cd.." at a drive root does nothing, so 24 of them reach the root from any
        ' shallower folder before the two relative cd lines.
        For a = 1 To 20
            cdler = cdler + "cd.." & vbNewLine
        Next

        ' Matching is case-sensitive. Any other value leaves cevirme empty and the encoder uses
        ' its defaults.
        If ext1 = "MP3" Then cevirme = "-vn -acodec libmp3lame -ab 192k -ac 2 -ar 44100"
        If ext1 = "WAV" Then cevirme = "-vn -ar 44100"
        If ext1 = "WMA" Then cevirme = "-vn -acodec wmav2 -ab 192k"
        If ext1 = "3GP" Then cevirme = "-vcodec h263 -acodec libfaac -ac 1 -s 176x144 -r 25 -ab 64k"
        If ext1 = "MOV" Then cevirme = "-f mov -acodec libfaac -b 1200k -r 25 -ab 192k -ac 2 -ar 48000"
        If ext1 = "MPG" Then cevirme = "-f vcd -target ntsc-vcd -mbd rd -trellis -mv0 -cmp 0 -subcmp 2"
        If ext1 = "WMV" Then cevirme = "-vcodec wmv2 -acodec wmav2 -b 1200k -ab 160k"
        If ext1 = "FLV" Then cevirme = "-b 1200k -ab 192k"
        If ext1 = "SWF" Then cevirme = "-b 1200k -ab 192k"

        Dim ff As Integer = FreeFile()
        FileOpen(ff, Replace(yenicmd, ".mp4", ".bat"), OpenMode.Output, OpenAccess.Write)
        Print(ff, cdler & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd " & shortname1 & vbNewLine & "cd " & shortname2 & vbNewLine & "conv.exe -i " & QuoteBatchArg(yenicmd) & " " & cevirme & " -y " & QuoteBatchArg(Replace(cmd, ".mp4", "." & ext1)) & " 2>" & QuoteBatchArg(Replace(cmd, ".mp4", ".progress")) & vbNewLine)
        FileClose(ff)

        Timer2.Enabled = True
        batchId = Shell("""" & Replace(Replace(yenicmd, ".mp4", ".bat"), """", "") & """", 0, False)
    End Sub

    Private Function QuoteBatchArg(ByVal value As String) As String
        ' Quotes are dropped and % is doubled so the batch file keeps one argument and does not
        ' expand variables.
        Return """" & Replace(Replace(value, """", ""), "%", "%%") & """"
    End Function

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim ffk1 = FreeFile()
        Dim yer As String
        Dim ff1 As Integer = 0
        On Error Resume Next
        ' Looked at before the log is read, so that the log of an ended batch is read whole. A
        ' batch that is no longer there gives an error here and counts as ended.
        Dim ended As Boolean = True
        ended = Process.GetProcessById(batchId).HasExited
        yer = Replace(cmd, ".mp4", ".progress")
        ff1 = FreeFile()
        FileOpen(ff1, yer, OpenMode.Input, OpenAccess.Read)
        TextBox1.Text = InputString(ff1, LOF(ff1))
        FileClose(ff1)

        Dim b As Object = Split(TextBox1.Text, " time=")
        ' A last entry like "time=00:01:23.45 size" yields "00:01:23".
        Dim a As String = Split(Split(b(UBound(b)), " ")(0), ".")(0)
        ' On the first tick the list is empty, so this errors and is skipped.
        Kill(Replace(cmd, ".mp4", "") & "_" & ListBox1.Items.Item(ListBox1.Items.Count - 1) & ".dat")

        ffk1 = FreeFile()
        FileOpen(ffk1, Replace(cmd, ".mp4", "") & "_" & a & ".dat", OpenMode.Output, OpenAccess.Write)
        Print(ffk1, cdler & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd " & shortname1 & vbNewLine & "cd " & shortname2 & vbNewLine & "conv.exe -i " & QuoteBatchArg(yenicmd) & " " & cevirme & " -y " & QuoteBatchArg(Replace(cmd, ".mp4", "." & ext1)) & " 2>" & QuoteBatchArg(Replace(cmd, ".mp4", ".progress")) & vbNewLine)
        FileClose(ffk1)

        ListBox1.Items.Add(a)
        ' Timer1 then ends the process on its next tick, one second later.
        If InStr(TextBox1.Text, "global headers:") > 0 Then
            Kill(Replace(cmd, ".mp4", ".txt"))
            Dim ffg As Integer = FreeFile()
            FileOpen(ffg, Replace(cmd, ".mp4", ".txt"), OpenMode.Output, OpenAccess.Write)
            Print(ffg, cdler & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd " & shortname1 & vbNewLine & "cd " & shortname2 & vbNewLine & "conv.exe -i " & QuoteBatchArg(yenicmd) & " " & cevirme & " -y " & QuoteBatchArg(Replace(cmd, ".mp4", "." & ext1)) & " 2>" & QuoteBatchArg(Replace(cmd, ".mp4", ".progress")) & vbNewLine)
            FileClose(ffg)
            Timer1.Enabled = True
        End If
        ' The encoder ended without its summary, so it failed: end as well, with no .txt.
        If ended Then Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        End
    End Sub

    Private Sub Form1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.Hide()
        Me.Visible = False
    End Sub
End Class
