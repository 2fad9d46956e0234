Imports System.Net
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Drives ELTAZA's forms in this process as a user would. Every test body runs on one thread that
''' holds all of the program's forms (their default instances are kept per thread). While a test
''' waits, the message loop runs; dialogs are answered in turn by the steps a test queues, from a
''' timer that ticks inside their modal loops too. Messages holds the text of every message box and
''' input box that opened.
''' </summary>
Public Module Ui

    Private Class [Step]
        Public Matches As Func(Of Form, Boolean)
        Public Act As Action(Of Form)
    End Class

    Private work As Concurrent.BlockingCollection(Of Action)
    Private worker As Thread
    Private ReadOnly steps As New List(Of [Step])
    Private ReadOnly seen As New List(Of Form)
    Public ReadOnly Messages As New List(Of String)
    Public Echo As Boolean
    Private WithEvents answerer As System.Windows.Forms.Timer
    Private stepFailure As ExceptionDispatchInfo

    Public Sub Run(ByVal body As Action)
        If worker Is Nothing Then
            work = New Concurrent.BlockingCollection(Of Action)
            worker = New Thread(AddressOf Serve) With {.IsBackground = True}
            worker.SetApartmentState(ApartmentState.STA)
            worker.Start()
        End If
        If work Is Nothing Then Throw New TimeoutException("An earlier test's window is stuck.")
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim finished As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         Messages.Clear()
                         stepFailure = Nothing
                         body()
                         If stepFailure IsNot Nothing Then stepFailure.Throw()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         steps.Clear()
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                             f.Dispose()
                         Next
                         finished.Set()
                     End Try
                 End Sub)
        If Not finished.Wait(TimeSpan.FromMinutes(3)) Then
            ' The thread that holds the forms is stuck, so the tests after this one fail at once.
            work = Nothing
            Throw New TimeoutException("The test's window did not finish within 3 minutes.")
        End If
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub Serve()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        answerer = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
        For Each act As Action In work.GetConsumingEnumerable()
            act()
        Next
    End Sub

    Private Sub answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            If f.IsDisposed OrElse Not f.Visible Then Continue For
            If Not seen.Contains(f) Then
                seen.Add(f)
                If MessageOf(f) IsNot Nothing Then Messages.Add(MessageOf(f))
                If Echo AndAlso MessageOf(f) IsNot Nothing Then Console.WriteLine(MessageOf(f))
            End If
            If steps.Count > 0 AndAlso steps(0).Matches(f) Then
                Dim [step] As [Step] = steps(0)
                steps.RemoveAt(0)
                ' Posted, not run here: a step may open a modal dialog, and under Mono this timer
                ' does not tick again until its Tick handler returns.
                SynchronizationContext.Current.Post(Sub()
                                                        Try
                                                            [step].Act(f)
                                                        Catch ex As Exception
                                                            If stepFailure Is Nothing Then stepFailure = ExceptionDispatchInfo.Capture(ex)
                                                            f.Close()
                                                        End Try
                                                    End Sub, Nothing)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Pumps messages until done() holds; False when the time runs out first.</summary>
    Public Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 30) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until done()
            If Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Function AllAnswered() As Boolean
        Return steps.Count = 0
    End Function

    ''' <summary>The next dialog that fits gets act.</summary>
    Public Sub Expect(ByVal matches As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        steps.Add(New [Step] With {.Matches = matches, .Act = act})
    End Sub

    ''' <summary>The next message box gets the button with this caption.</summary>
    Public Sub Answer(ByVal caption As String)
        Expect(Function(f) f.GetType().Name = "MessageBoxForm", Sub(f) Click(f, caption))
    End Sub

    ''' <summary>The next input box gets this text, then OK.</summary>
    Public Sub Type(ByVal text As String)
        Expect(Function(f) f.GetType() Is GetType(Form) AndAlso Find(Of TextBox)(f) IsNot Nothing,
               Sub(f)
                   Find(Of TextBox)(f).Text = text
                   Click(f, "OK")
               End Sub)
    End Sub

    Public Function MessageOf(ByVal f As Form) As String
        If f.GetType().Name = "MessageBoxForm" Then
            Return f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        End If
        If f.GetType() Is GetType(Form) AndAlso Find(Of Label)(f) IsNot Nothing AndAlso Find(Of TextBox)(f) IsNot Nothing Then
            Return Find(Of Label)(f).Text
        End If
        Return Nothing
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, Optional ByVal fits As Func(Of T, Boolean) = Nothing) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso (fits Is Nothing OrElse fits(c)) Then Return c
            Dim inner As T = Find(c, fits)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub Click(ByVal f As Form, ByVal caption As String)
        Find(Of Button)(f, Function(b) Replace(b.Text, "&", "") = caption).PerformClick()
    End Sub

    ''' <summary>Real key presses in the X display, through xdotool.</summary>
    Public Sub Press(ByVal keys As String)
        Process.Start("xdotool", keys).WaitForExit()
    End Sub

    ''' <summary>Calls a control's protected On... method, as its window does on a mouse or key event.</summary>
    Public Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' Shows the main window as My.Application does, answering the trial prompt: Yes, then an empty
    ''' unlock-key, which goes on in the trial edition.
    ''' </summary>
    Public Function StartForm1() As Form1
        Answer("Yes")
        Type("")
        Dim main As Form1 = Global.ELTAZA.My.MyProject.Forms.Form1
        main.Show()
        Assert.True(WaitFor(Function() AllAnswered() AndAlso main.Visible))
        Return main
    End Function

    Public Sub Search(ByVal main As Form1, ByVal words As String)
        main.TextBox1.Text = words
        main.Button3.PerformClick()
        Assert.True(WaitFor(Function() main.ToolStripStatusLabel1.Text <> "Searching..."))
    End Sub

    ''' <summary>A double-click on a row, x pixels from the list's left edge.</summary>
    Public Sub DoubleClick(ByVal main As Form1, ByVal row As Integer, ByVal x As Integer)
        main.ListView1.Items(row).Selected = True
        Raise(main.ListView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x, 5, 0))
        Raise(main.ListView1, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>Sends the requests made inside body to proxy, then to the video site again.</summary>
    Public Sub Through(ByVal proxy As String, ByVal body As Action)
        Dim site As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy(proxy)
        Try
            body()
        Finally
            WebRequest.DefaultWebProxy = site
        End Try
    End Sub

    ''' <summary>An address on this machine where nothing listens.</summary>
    Public Function Unreachable() As String
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return "http://127.0.0.1:" & port
    End Function

End Module

Public Module Media

    ''' <summary>The container format that ffprobe reads in a file.</summary>
    Public Function Probe(ByVal file As String) As String
        Dim ffprobe As Process = Process.Start(New ProcessStartInfo("ffprobe", "-v error -show_entries format=format_name -of csv=p=0 """ & file & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim format As String = ffprobe.StandardOutput.ReadToEnd().Trim()
        ffprobe.WaitForExit()
        Return format
    End Function

End Module
