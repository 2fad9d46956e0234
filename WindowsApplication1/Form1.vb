''' <summary>
''' Runs one media conversion in the background with its window always hidden. Load reads the input
''' path and target format, writes a batch file beside the input that runs conv.exe with that
''' format's options, and starts it hidden. Timer2 then polls the encoder's stderr log, keeps the
''' last reported time in a .dat file name, and enables Timer1 when the log shows the closing
''' summary or the batch has ended. Timer1 then exits the program.
''' </summary>
Public Class Form1

    Dim outputFormat As String = ""
    Dim inputPath As String = ""
    Dim vendorFolder As String = ""
    Dim toolFolder As String = ""
    Dim lowerInputPath As String = ""
    Dim cdLines As String = ""
    Dim encoderOptions As String = ""
    Dim batchId As Integer = 0

    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Hide()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only the folder names are kept: with tmp on drive C, "C:\Example Vendor" split on ":\"
        ' gives "Example Vendor", and the next line gives "Example Media Tool", so the batch can
        ' reach both by relative cd.
        vendorFolder = Split(Split(Environ("tmp"), ":")(0) & ":\Example Vendor", ":\")(1)
        toolFolder = Split(Split(Environ("tmp"), ":")(0) & ":\Example Vendor\Example Media Tool", vendorFolder + "\")(1)

        ' The command line must hold the input path, "@@@@", then the format, e.g.
        ' "C:\v\a.mp4@@@@MP3"; without the separator this index fails before error skipping
        ' starts.
        outputFormat = Split(Command(), "@@@@")(1)
        inputPath = Split(Command(), "@@@@")(0)
        ' The extension is spelled in lower case, so that the replaces below find ".MP4" too and
        ' no output or log is named as the input.
        inputPath = Replace(inputPath, ".mp4", ".mp4", , , CompareMethod.Text)
        On Error Resume Next

        lowerInputPath = LCase(inputPath)
        Kill(Replace(lowerInputPath, ".mp4", ".bat"))

        ' With the four more in the batch text this gives 24 climbs toward the drive root; extra
        ' ones at the root do nothing.
        For a = 1 To 20
            cdLines = cdLines + "cd.." & vbNewLine
        Next

        ' Matching is case-sensitive. Any other value leaves encoderOptions empty and the encoder
        ' uses its defaults.
        If outputFormat = "MP3" Then encoderOptions = "-vn -acodec libmp3lame -ab 192k -ac 2 -ar 44100"
        If outputFormat = "WAV" Then encoderOptions = "-vn -ar 44100"
        If outputFormat = "WMA" Then encoderOptions = "-vn -acodec wmav2 -ab 192k"
        If outputFormat = "3GP" Then encoderOptions = "-vcodec h263 -acodec libfaac -ac 1 -s 176x144 -r 25 -ab 64k"
        If outputFormat = "MOV" Then encoderOptions = "-f mov -acodec libfaac -b 1200k -r 25 -ab 192k -ac 2 -ar 48000"
        If outputFormat = "MPG" Then encoderOptions = "-f vcd -target ntsc-vcd -mbd rd -trellis -mv0 -cmp 0 -subcmp 2"
        If outputFormat = "WMV" Then encoderOptions = "-vcodec wmv2 -acodec wmav2 -b 1200k -ab 160k"
        If outputFormat = "FLV" Then encoderOptions = "-b 1200k -ab 192k"
        If outputFormat = "SWF" Then encoderOptions = "-b 1200k -ab 192k"

        Dim batFile As Integer = FreeFile()
        FileOpen(batFile, Replace(lowerInputPath, ".mp4", ".bat"), OpenMode.Output, OpenAccess.Write)
        ' The encoder's stderr goes to the .progress file that Timer2 reads; for "C:\v\a.mp4" and
        ' MP3 the output is "C:\v\a.MP3".
        Print(batFile, cdLines & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd " & vendorFolder & vbNewLine & "cd " & toolFolder & vbNewLine & "conv.exe -i " & QuoteBatchArg(lowerInputPath) & " " & encoderOptions & " -y " & QuoteBatchArg(Replace(inputPath, ".mp4", "." & outputFormat)) & " 2>" & QuoteBatchArg(Replace(inputPath, ".mp4", ".progress")) & vbNewLine)
        FileClose(batFile)

        Timer2.Enabled = True
        ' Style 0 runs the batch hidden and without waiting; the returned process id is what
        ' Timer2 checks for exit.
        batchId = Shell("""" & Replace(Replace(lowerInputPath, ".mp4", ".bat"), """", "") & """", 0, False)
    End Sub

    ''' <summary>
    ''' Strips quotes and doubles percent signs so cmd does not expand them as variables, e.g. a%b"c
    ''' becomes "a%%bc".
    ''' </summary>
    Private Function QuoteBatchArg(ByVal value As String) As String
        Return """" & Replace(Replace(value, """", ""), "%", "%%") & """"
    End Function

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim datFile = FreeFile()
        Dim progressLog As String
        Dim logFile As Integer = 0
        On Error Resume Next
        ' Looked at before the log is read, so that the log of an ended batch is read whole. A
        ' batch that is no longer there gives an error here and counts as ended.
        Dim ended As Boolean = True
        ended = Process.GetProcessById(batchId).HasExited
        progressLog = Replace(inputPath, ".mp4", ".progress")
        logFile = FreeFile()
        FileOpen(logFile, progressLog, OpenMode.Input, OpenAccess.Read)
        TextBox1.Text = InputString(logFile, LOF(logFile))
        FileClose(logFile)

        Dim times As Object = Split(TextBox1.Text, " time=")
        ' The last " time=" piece holds the latest reported position, e.g. "time=83.45
        ' bitrate=..." yields "83".
        Dim reached As String = Split(Split(times(UBound(times)), " ")(0), ".")(0)
        ' Deletes the previous tick's .dat, named by the last list entry, so one .dat remains; on
        ' the first tick the list is empty and the error is skipped.
        Kill(Replace(inputPath, ".mp4", "") & "_" & ListBox1.Items.Item(ListBox1.Items.Count - 1) & ".dat")

        datFile = FreeFile()
        ' For "C:\v\a.mp4" and 83 this writes "C:\v\a_83.dat".
        FileOpen(datFile, Replace(inputPath, ".mp4", "") & "_" & reached & ".dat", OpenMode.Output, OpenAccess.Write)
        Print(datFile, cdLines & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd " & vendorFolder & vbNewLine & "cd " & toolFolder & vbNewLine & "conv.exe -i " & QuoteBatchArg(lowerInputPath) & " " & encoderOptions & " -y " & QuoteBatchArg(Replace(inputPath, ".mp4", "." & outputFormat)) & " 2>" & QuoteBatchArg(Replace(inputPath, ".mp4", ".progress")) & vbNewLine)
        FileClose(datFile)

        ListBox1.Items.Add(reached)
        ' "global headers:" comes in the encoder's closing summary, so the .txt marks a finished
        ' conversion.
        If InStr(TextBox1.Text, "global headers:") > 0 Then
            Kill(Replace(inputPath, ".mp4", ".txt"))
            Dim txtFile As Integer = FreeFile()
            FileOpen(txtFile, Replace(inputPath, ".mp4", ".txt"), OpenMode.Output, OpenAccess.Write)
            Print(txtFile, cdLines & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd.." & vbNewLine & "cd " & vendorFolder & vbNewLine & "cd " & toolFolder & vbNewLine & "conv.exe -i " & QuoteBatchArg(lowerInputPath) & " " & encoderOptions & " -y " & QuoteBatchArg(Replace(inputPath, ".mp4", "." & outputFormat)) & " 2>" & QuoteBatchArg(Replace(inputPath, ".mp4", ".progress")) & vbNewLine)
            FileClose(txtFile)
            Timer1.Enabled = True
        End If
        ' The encoder ended without its summary, so it failed: end as well, with no .txt.
        If ended Then Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' End stops the whole program at once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        End
    End Sub

    ''' <summary>
    ''' Hides the form again whenever it becomes visible.
    ''' </summary>
    Private Sub Form1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.Hide()
        Me.Visible = False
    End Sub
End Class
