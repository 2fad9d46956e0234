''' <summary>
''' Drives the main window through searches and checks the result list: a first page of fifty rows
''' with a trailing "Load more..." row, whose double-click loads the next page. Every test starts
''' from StartForm1, so the trial prompt is already answered, and Search waits until the status
''' leaves "Searching..." before asserting.
''' </summary>
Public Class SearchTests

    <Fact>
    Public Sub SearchListsAPageOfRowsAndLoadMore()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                Search(main, "piano")
                Assert.Equal("Done.", main.ToolStripStatusLabel1.Text)
                ' 50 result rows plus the "Load more..." row at index 50.
                Assert.Equal(51, main.ListView1.Items.Count)
                ' Rows read " mm:ss - title", with a leading space.
                Assert.Equal(" 00:09 - Piano lesson 1 - chords", main.ListView1.Items(0).Text)
                Assert.Equal("Load more...", main.ListView1.Items(50).Text)
                ' The hidden progress bar is awaited for up to 5 seconds rather than assumed at
                ' "Done.".
                Assert.True(WaitFor(Function() Not main.ToolStripProgressBar1.Visible, 5))
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadMoreAppendsTheNextPage()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                Search(main, "piano")
                ' Double-clicks the "Load more..." row at index 50, 100 pixels from the list's
                ' left edge.
                DoubleClick(main, 50, 100)
                ' The next page is awaited by the total row count, 60, since loading goes on after
                ' the double-click returns.
                Assert.True(WaitFor(Function() main.ListView1.Items.Count = 60))
                Assert.Equal(" 09:59 - Piano lesson 59 - finger exercises", main.ListView1.Items(58).Text)
                Assert.DoesNotContain("Load more...", main.ListBox3.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub RowsShowMinutesAndSecondsAnAmpersandAndEachIdOnce()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                Search(main, "long mix")
                ' Minutes are not rolled into hours: 62:05, not 1:02:05.
                Assert.Equal(" 62:05 - Long mix for studying", main.ListView1.Items(0).Text)
                Search(main, "rock roll")
                Assert.Equal(" 00:08 - Rock & Roll guitar live", main.ListView1.Items(0).Text)
                ' A next page that repeats what is listed adds no rows.
                Search(main, "piano")
                ' With STARTINDEX at 1 the next page starts over at the first result, so every id
                ' it returns is already listed.
                main.STARTINDEX.Text = "1"
                DoubleClick(main, 50, 100)
                Assert.True(WaitFor(Function() main.ToolStripStatusLabel1.Text = "Done." AndAlso main.ListView1.Items.Count = 51))
                ' ListBox3 keeps 50 distinct non-marker entries, so no id was added twice.
                Assert.Equal(50, main.ListBox3.Items.Cast(Of String).Where(Function(s) s <> "Load more...").Distinct().Count())
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyBoxSendsNothingAndNoHitsShowTheNote()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                main.TextBox1.Text = "   "
                main.Button3.PerformClick()
                Assert.Equal("Ready.", main.ToolStripStatusLabel1.Text)
                ' Instead of a search, the whole text, all 3 spaces, is selected and the status
                ' stays "Ready.".
                Assert.Equal(3, main.TextBox1.SelectionLength)
                Search(main, "zzzz")
                Assert.Empty(main.ListView1.Items)
                ' Label2 is the note shown when a search finds nothing.
                Assert.True(main.Label2.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnUnreachableSiteSaysSo()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                ' Queued first so that the error message box opened by the failed search gets OK.
                Answer("OK")
                ' Routes the search's requests to a loopback port with no listener, then restores
                ' the default proxy.
                Through(Unreachable(), Sub() Search(main, "piano"))
                Assert.True(WaitFor(AddressOf AllAnswered))
                Assert.Equal("An error occured. Please check your internet connection and try again.", Messages.Last())
                Assert.Equal(Messages.Last(), main.ToolStripStatusLabel1.Text)
                Assert.False(main.ToolStripProgressBar1.Visible)
            End Sub)
    End Sub

End Class
