''' <summary>
''' Checks the main window's unlock-key handling in the free trial edition: the startup prompt, the
''' toolbar key box, the two non-public check methods called through reflection, and the About box.
''' Dialogs are answered by steps queued with Answer and Type before the action that opens them, in
''' the order they appear, and Messages collects each dialog's text. Most tests end by confirming
''' that the Profile setting is still empty, so no refused key was stored.
''' </summary>
Public Class TrialTests

    ''' <summary>
    ''' Text of the message box shown for a refused key.
    ''' </summary>
    Private Const Wrong As String = "Unlock-key is not correct."

    Private Function Profile() As String
        ' Reads the stored Profile value, with "" when none exists.
        Return GetSetting("Settings", "System", "Profile", "")
    End Function

    Private Sub Invoke(ByVal main As Form1, ByVal check As String, ByVal key As String)
        ' Calls a non-public instance method of Form1 by name, with key as its one argument.
        GetType(Form1).GetMethod(check, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {key})
    End Sub

    <Fact>
    Public Sub TheTrialPromptAsksAgainAfterAWrongKeyAndGoesOnInTheTrial()
        Run(Sub()
                ' Answers in order: Yes at the trial notice, the wrong key AR, OK on the refusal,
                ' then an empty key to go on in the trial.
                Answer("Yes")
                Type("AR")
                Answer("OK")
                Type("")
                ' Shown directly, because StartForm1 would queue its own answers without the wrong
                ' key.
                Dim main As Form1 = Global.ELTAZA.My.MyProject.Forms.Form1
                main.Show()
                Assert.True(WaitFor(AddressOf AllAnswered))
                Assert.StartsWith("You are using the free trial edition", Messages(0))
                ' After the trial notice come the prompt, the refusal, and the prompt again.
                Assert.Equal({"Please enter your unlock-key below and continue.", Wrong, "Please enter your unlock-key below and continue."}, Messages.Skip(1))
                Assert.Contains("trial", main.Text)
                Assert.True(main.unregistered1.Visible And main.LinkLabel1.Visible And main.ToolStripMenuItem1.Available)
                Assert.Equal("", Profile())
            End Sub)
    End Sub

    <Fact>
    Public Sub AWrongKeyInTheToolbarIsRefusedAndCleared()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                main.ToolStripMenuItem1.PerformClick()
                ' Opening the menu fills the box with this hint text.
                Assert.Equal("Enter your unlock-key to unlock", main.ToolStripTextBox1.Text)
                main.ToolStripTextBox1.Text = "alrr"
                Answer("OK")
                ' Enter in the box, as the open menu hands it on under Mono.
                GetType(ToolStripItem).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.ToolStripTextBox1, {Keys.Enter})
                Assert.Equal(Wrong, Messages.Last())
                Assert.Equal("", main.ToolStripTextBox1.Text)
                Assert.Equal("", Profile())
            End Sub)
    End Sub

    <Fact>
    Public Sub KeysOfOddLengthTooLongOrWithHalvesThatDoNotPairAreRefused()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                ' Lengths 1, 3, 5, 7 and 9, then 2, 2, 4, 6 and 8.
                For Each key As String In {"A", "ALS", "ABLSU", "ABCLSTU", "ABCDLSTMU", "AR", "AZ", "ABLR", "ABCLSR", "ABCDLSTR"}
                    ' Cleared for each key, so the assertion below sees only this key's dialogs.
                    Messages.Clear()
                    Answer("OK")
                    ' check2 shows one refusal; check1 shows a refusal and then the key prompt,
                    ' which gets an empty key.
                    Invoke(main, "check2", key)
                    Answer("OK")
                    Type("")
                    Invoke(main, "check1", key)
                    Assert.Equal({Wrong, Wrong, "Please enter your unlock-key below and continue."}, Messages)
                Next
                Assert.Equal("", Profile())
                Assert.True(main.LinkLabel1.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheTrialEditionAndWithCtrlTheID()
        Run(Sub()
                Dim main As Form1 = StartForm1()
                Answer("OK")
                main.AboutEquinoxVideoDownloaderToolStripMenuItem.PerformClick()
                Assert.Contains("Registered to:" & vbCrLf & "Free trial edition", Messages.Last())
                ' The expected ID is the sum of the bytes of the first network interface's
                ' physical address.
                Dim id As Integer = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress().GetAddressBytes().Sum(Function(b) CInt(b))
                main.Activate()
                ' A real Ctrl press through xdotool, since Control.ModifierKeys reads the actual
                ' keyboard state; Finally releases it even if the wait fails.
                Press("keydown Control_L")
                Try
                    Assert.True(WaitFor(Function() Control.ModifierKeys = Keys.Control, 5))
                    Answer("OK")
                    main.AboutEquinoxVideoDownloaderToolStripMenuItem.PerformClick()
                Finally
                    Press("keyup Control_L")
                End Try
                ' With Ctrl held, About shows the ID instead of the registration text.
                Assert.Equal("Your ID number is " & id & ".", Messages.Last())
            End Sub)
    End Sub

End Class
