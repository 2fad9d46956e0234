''' <summary>
''' Runs Child under mono in a separate process, so a program that ends itself can't end the test
''' run, and returns the exit code. An exit code of 3 means Child's action returned with the program
''' still running; the tests expect 0 when the program ends by itself.
''' </summary>
Public Class ExitTests

    ''' <summary>Runs the main window in a process of its own (see Child); gives its exit code.</summary>
    Private Function RunChild(ByVal args As String, ByRef output As String) As Integer
        Dim child As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(Child).Assembly.Location & """ " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to its end before waiting, so a full output pipe can't stall the child
        ' while the test waits.
        output = child.StandardOutput.ReadToEnd()
        Assert.True(child.WaitForExit(60000))
        Return child.ExitCode
    End Function

    <Fact>
    Public Sub NoAtTheTrialPromptEndsTheProgramAndNokeySkipsThePrompt()
        Dim output As String = ""
        Assert.Equal(0, RunChild("no", output))
        Assert.Contains("You are using the free trial edition", output)
        Assert.Equal(3, RunChild("look -nokey", output))
        Assert.DoesNotContain("You are using the free trial edition", output)
    End Sub

    <Fact>
    Public Sub ExitButtonAndClosingTheWindowEndTheProgramAndClosingEmptiesTheFolder()
        Dim folder As String = IO.Path.Combine(Environ("tmp"), "handydownloader10")
        Dim output As String = ""
        Assert.Equal(0, RunChild("menu", output))
        ' Only these two ways are checked for an emptied folder, where Child writes left.mp4 just
        ' before acting.
        For Each way As String In {"button", "window"}
            Assert.Equal(0, RunChild(way, output))
            Assert.Empty(IO.Directory.GetFiles(folder))
        Next
    End Sub

End Class
