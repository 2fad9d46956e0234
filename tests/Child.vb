''' <summary>
''' Runs ELTAZA's main window in a process of its own, for the jobs that end the program. The first
''' argument is what the user does: "no" answers No to the trial prompt; "menu" chooses File, Exit;
''' "button" presses Button2; "window" closes the window; "look" does nothing and returns, and the
''' process then ends with 3. "-nokey" among the arguments is on the program's command line too.
''' Each message box's text is written out as it opens.
''' </summary>
Public Module Child

    Public Sub Main(ByVal args As String())
        Echo = True
        Run(Sub()
                If args(0) = "no" Then
                    Answer("No")
                ElseIf Not args.Contains("-nokey") Then
                    Answer("Yes")
                    Type("")
                End If
                Dim main As Form1 = Global.ELTAZA.My.MyProject.Forms.Form1
                main.Show()
                WaitFor(Function() AllAnswered() AndAlso main.Visible, 10)
                IO.File.WriteAllText(IO.Path.Combine(Environ("tmp"), "handydownloader10", "left.mp4"), "")
                Select Case args(0)
                    Case "menu"
                        main.ExitToolStripMenuItem.PerformClick()
                    Case "button"
                        main.Button2.PerformClick()
                    Case "window"
                        main.Close()
                End Select
            End Sub)
        Environment.Exit(3)
    End Sub

End Module
