<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    <Fact>
    Public Sub ChosenFormatSurvivesARestart()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                main.WAVToolStripMenuItem.PerformClick()
                main.Dispose()
                main = StartForm1()
                Assert.Equal("WAV", main.ToolStripDropDownButton1.Text)
                Assert.True(main.WAVToolStripMenuItem.Checked)
                ' The chosen format is stored, so MP3 is set back here for the tests that follow.
                main.MP3ToolStripMenuItem.PerformClick()
            End Sub)
    End Sub

End Class
