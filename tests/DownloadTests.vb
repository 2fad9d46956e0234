''' <summary>
''' Drives the main window in this process through a search, a double-click on the first result and
''' the dialogs that follow. It checks the saved file, the stored use count and the messages the
''' program shows. The count lives in the "count" setting, which Count reads; one test presets it to
''' 126 and restores it afterwards.
''' </summary>
Public Class DownloadTests

    ''' <summary>
    ''' An absent setting reads as "", which Val turns into 0, so a fresh setup counts from 0.
    ''' </summary>
    Private Function Count() As Long
        Return Val(GetSetting("count", "count", "count", ""))
    End Function

    <Fact>
    Public Sub DownloadConvertsAndSavesInTheChosenFormat()
        Run(Sub()
                ' The tick count gives each run a new file name, so a file left by an earlier run
                ' can't pass the probe.
                Dim saved As String = IO.Path.Combine(Environ("tmp"), "saved" & Now.Ticks & ".mp3")
                Dim before As Long = Count()
                Dim main As Form1 = StartForm1()
                main.MP3ToolStripMenuItem.PerformClick()
                Search(main, "bird song")
                ' All three expectations are set up before the double-click at the end, which
                ' brings up the dialogs they handle: Form2 once its Button3 is enabled, then the
                ' save dialog whose combo box proposes the title with .mp3, then Form2 again to
                ' close it.
                Expect(Function(f) TypeOf f Is Form2 AndAlso CType(f, Form2).Button3.Enabled, Sub(f) Click(f, "Save"))
                Expect(Function(f) Find(Of ComboBox)(f, Function(c) c.Text = "Bird song at dawn.mp3") IsNot Nothing,
                       Sub(f)
                           Find(Of ComboBox)(f, Function(c) c.Text = "Bird song at dawn.mp3").Text = saved
                           Click(f, "Save")
                       End Sub)
                Expect(Function(f) TypeOf f Is Form2, Sub(f) Click(f, "Close"))
                DoubleClick(main, 0, 100)
                Assert.True(AllAnswered())
                Assert.Equal("mp3", Probe(saved))
                Assert.Equal(before + 1, Count())
            End Sub)
    End Sub

    <Fact>
    Public Sub VersionChoiceOffersEachHDVersionAndCancelClosesBoth()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                Search(main, "rock roll")
                Expect(Function(f) TypeOf f Is Form4,
                       Sub(f)
                           Dim choice As Form4 = f
                           ' Buttons 5, 4 and 3 offer the three HD sizes, largest first, and
                           ' button 1 the regular one; button 2 is Cancel.
                           Assert.Contains("4096", choice.CommandLinkButton5.Text)
                           Assert.Contains("1080", choice.CommandLinkButton4.Text)
                           Assert.Contains("720", choice.CommandLinkButton3.Text)
                           Assert.Contains("regular", choice.CommandLinkButton1.Text)
                           Assert.Equal({"1", "2", "3", "0"}, {choice.hd1.Text, choice.hd2.Text, choice.hd3.Text, choice.regular.Text})
                           choice.CommandLinkButton2.PerformClick()
                       End Sub)
                DoubleClick(main, 0, 100)
                Assert.True(AllAnswered())
                Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible AndAlso (TypeOf f Is Form2 Or TypeOf f Is Form4)))
                Assert.True(main.Enabled)
                ' The choice's close box, then Cancel again: each time the next double-click opens a new dialog.
                Expect(Function(f) TypeOf f Is Form4, Sub(f) f.Close())
                DoubleClick(main, 0, 100)
                Assert.True(main.Enabled)
                Expect(Function(f) TypeOf f Is Form4, Sub(f) CType(f, Form4).CommandLinkButton2.PerformClick())
                DoubleClick(main, 0, 100)
                Assert.True(AllAnswered())
                Assert.True(main.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheTrialRefusesUse126()
        Dim before As String = GetSetting("count", "count", "count", "")
        Try
            ' Tests in this assembly don't run in parallel, so no other test runs while the count
            ' is preset. Finally puts back the earlier value even when an assertion fails.
            SaveSetting("count", "count", "count", "126")
            Run(Sub()
                    Dim main As Form1 = StartForm1()
                    Search(main, "bird song")
                    ' Given before the double-click, for the message box that reports the ended
                    ' trial.
                    Answer("OK")
                    DoubleClick(main, 0, 100)
                    Assert.StartsWith("Your trial-period ended.", Messages.Last())
                    Assert.False(Application.OpenForms.OfType(Of Form2).Any())
                End Sub)
        Finally
            SaveSetting("count", "count", "count", before)
        End Try
    End Sub

    <Fact>
    Public Sub AnUnreachableSiteClosesTheDialog()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                Search(main, "bird song")
                Answer("OK")
                Through(Unreachable(), Sub() DoubleClick(main, 0, 100))
                Assert.Equal("An error occured. Please check your internet connection and try again.", Messages.Last())
                Assert.False(Application.OpenForms.OfType(Of Form2).Any())
            End Sub)
    End Sub

End Class
