Public Class PreviewTests

    ''' <summary>Opens the preview of the first row, and hands the loaded dialog to look.</summary>
    Private Sub Preview(ByVal main As Form1, ByVal look As Action(Of Form5))
        Expect(Function(f) TypeOf f Is Form5 AndAlso CType(f, Form5).AxWindowsMediaPlayer1.URL <> "", Sub(f) look(f))
        DoubleClick(main, 0, 10)
        Assert.True(AllAnswered())
    End Sub

    <Fact>
    Public Sub PreviewPlaysTheStandardStream()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                Search(main, "bird song")
                Dim player As String = ""
                Preview(main, Sub(f)
                                  player = f.AxWindowsMediaPlayer1.URL
                                  Assert.Equal("Bird song at dawn", f.ToolStripStatusLabel3.Text)
                                  Assert.Equal("Duration: 00:04", f.ToolStripStatusLabel1.Text)
                                  Assert.False(f.ToolStripDropDownButton1.Visible)
                                  f.Button1.PerformClick()
                              End Sub)
                ' For birdSong006 and itag 18, this is the address the site lists for that stream.
                Assert.Equal("http://www.youtube.com/videoplayback/birdSong006/18.mp4", player)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheQualityMenuSwitchesTheStream()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                Search(main, "rock roll")
                Preview(main, Sub(f)
                                  Assert.True(f.ToolStripDropDownButton1.Visible)
                                  Assert.True(f.HD4096pToolStripMenuItem.Available And f.HD1080pToolStripMenuItem.Available And f.HD720pToolStripMenuItem.Available)
                                  f.HD1080pToolStripMenuItem.PerformClick()
                                  Assert.Equal("http://www.youtube.com/videoplayback/rockNroll01/37.mp4", f.AxWindowsMediaPlayer1.URL)
                                  f.StandardToolStripMenuItem.PerformClick()
                                  Assert.Equal("http://www.youtube.com/videoplayback/rockNroll01/18.mp4", f.AxWindowsMediaPlayer1.URL)
                                  f.Close()
                              End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub AVideoWithoutAStandardStreamIsNotPreviewable()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                ' HD streams only; then a video no longer available, whose reply has no streams at all.
                For Each words As String In {"drum solo", "street concert"}
                    Search(main, words)
                    ' Given before each double-click, for the message box saying the media is not
                    ' previewable.
                    Answer("OK")
                    DoubleClick(main, 0, 10)
                    Assert.Equal("This media is not previewable. Please try a different media.", Messages.Last())
                    Assert.False(Application.OpenForms.OfType(Of Form5).Any())
                Next
            End Sub)
    End Sub

End Class
