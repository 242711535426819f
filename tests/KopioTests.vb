Imports System.IO
Imports kopio

''' <summary>
''' xUnit makes a new instance for each test and calls Dispose after it, so every test starts with
''' no open forms and a fresh init.
''' </summary>
Public Class KopioTests
    Implements IDisposable

    ' The device stand-in, started once: it links COM3 here and writes its table to wmi.txt.
    Shared ReadOnly device As Process = Process.Start("bash", "../../../../stubs/device.sh")
    ' Mono hands every WinForms continuation to the thread that first made a window: the tests run on one thread.
    Shared ReadOnly work As New Concurrent.BlockingCollection(Of Task)

    Shared Sub New()
        ' One background thread takes queued bodies one at a time, so all windows share its
        ' thread.
        Call New Threading.Thread(Sub()
                                      Do
                                          work.Take().RunSynchronously()
                                      Loop
                                  End Sub) With {.IsBackground = True}.Start()
    End Sub

    Shared Sub OnUiThread(test As Action)
        Dim job As New Task(test)
        work.Add(job)
        ' Blocks the calling test until the body has run; a failed assertion comes back from Wait
        ' wrapped in an AggregateException.
        job.Wait()
    End Sub

    ' The running window, reached as the program reaches it: its default instance.
    Shared Function Window() As init
        Return kopio.My.MyProject.Forms.init
    End Function

    Shared Sub Pump(done As Func(Of Boolean))
        ' DoEvents lets timers and posted continuations run while waiting; after 10 seconds the
        ' final assert fails the test.
        Dim deadline = Now.AddSeconds(10)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(done())
    End Sub

    Shared Sub PlugDevice()
        ' The device script writes its table on its own time, so the file is waited for before WMI
        ' queries are pointed at it.
        Pump(Function() File.Exists("wmi.txt"))
        Environment.SetEnvironmentVariable("WMI_STANDIN", "wmi.txt")
    End Sub

    Shared Function DeviceWindowOpen() As Boolean
        Return Application.OpenForms.Cast(Of Form).Any(Function(form) form.GetType().FullName = "kopio.ASI178MM")
    End Function

    ' Mono drops what an Async Sub throws to the window's thread; this keeps it for the test to see.
    Class FailureRecorder
        Inherits Threading.SynchronizationContext
        ReadOnly window As New WindowsFormsSynchronizationContext()
        Public Failure As Exception

        ''' <summary>
        ''' Each callback still runs on the WinForms context, but its exception is stored instead of
        ''' thrown, and a later one overwrites an earlier one.
        ''' </summary>
        Public Overrides Sub Post(callback As Threading.SendOrPostCallback, state As Object)
            window.Post(Sub()
                            Try
                                callback(state)
                            Catch ex As Exception
                                Failure = ex
                            End Try
                        End Sub, Nothing)
        End Sub
    End Class

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUiThread(Sub()
            For Each form In Application.OpenForms.Cast(Of Form).ToList()
                form.Close()
            Next
            ' Setting the default instance to Nothing makes the next Window() call build a new
            ' init.
            kopio.My.MyProject.Forms.init = Nothing
        End Sub)
    End Sub

    <Fact>
    Sub StartShowsInitAndCloseButtonEndsProgram()
        OnUiThread(Sub()
            ' The tests never write none.txt, so every WMI query answers with no objects.
            Environment.SetEnvironmentVariable("WMI_STANDIN", "none.txt")
            Dim shown As Boolean, ticks As Integer, closer As New Timer With {.Interval = 500, .Enabled = True}
            AddHandler closer.Tick, Sub()
                ticks += 1
                ' The first tick samples visibility and clicks close; a second tick happens only
                ' if Run is still going, so ticks = 2 marks a close that did not end the program.
                If ticks > 1 Then Application.ExitThread() : Return ' ✕ did not end the program
                shown = Window().Visible
                Window().CloseButton.PerformClick()
            End Sub
            kopio.My.MyProject.Application.Run(New String() {})
            closer.Dispose()
            Assert.True(shown)
            Assert.Equal(1, ticks)
        End Sub)
    End Sub

    <Theory>
    <InlineData("ASI178MM", "COM3", "ZWO ASI178MM", "USB-SERIAL CH340 (COM3)")>
    <InlineData("not found", Nothing, "ZWO ASI178MM")>
    <InlineData("not found", Nothing, "ZWO ASI178MM", "Communications Port (COM1)")>
    Sub DetectDeviceNeedsCameraAndItsUsbSerialLine(model As String, port As String, ParamArray entities As String())
        OnUiThread(Sub()
            ' Each entity becomes a line such as "Win32_PnPEntity: ZWO ASI178MM"; the COM1 name
            ' fails the *USB* pattern, so only the first case finds a port.
            File.WriteAllLines("rules.txt", entities.Select(Function(entity) "Win32_PnPEntity: " & entity))
            Environment.SetEnvironmentVariable("WMI_STANDIN", "rules.txt")
            Assert.Equal(model, New KopioController().DetectDevice())
            ' A fresh window's comPort is Nothing, so the not-found cases check that DetectDevice
            ' left it unset.
            Assert.Equal(port, Window().comPort)
        End Sub)
    End Sub

    <Fact>
    Sub WithoutDeviceRetriesAndConnectsOnceItIsPlugged()
        OnUiThread(Sub()
            Environment.SetEnvironmentVariable("WMI_STANDIN", "none.txt")
            Window().Show()
            ' With no device, the retry timer is on straight after Show, and the label appears
            ' only later.
            Assert.True(Window().Timer1.Enabled)
            Assert.False(Window().deviceNotFoundLabel.Visible)
            Pump(Function() Window().deviceNotFoundLabel.Visible)
            PlugDevice()
            Pump(AddressOf DeviceWindowOpen)
        End Sub)
    End Sub

    <Fact>
    Sub FoundAtStartConnectsAtOnce()
        OnUiThread(Sub()
            PlugDevice()
            ' Emptying device.log first means the CLOSE entry awaited below comes from this run.
            File.WriteAllText("device.log", "")
            Window().Show()
            Assert.False(Window().Timer1.Enabled)
            Pump(Function() DeviceWindowOpen() AndAlso File.ReadAllText("device.log").Contains("CLOSE"))
        End Sub)
    End Sub

    <Fact>
    Sub ConnectToCameraWithoutWindowShowsTheCauseNotBusyPort()
        OnUiThread(Sub()
            PlugDevice()
            File.WriteAllText("rules.txt", File.ReadAllText("wmi.txt").Replace("ASI178MM", "ASI120MC"))
            Environment.SetEnvironmentVariable("WMI_STANDIN", "rules.txt")
            Dim context As New FailureRecorder()
            Threading.SynchronizationContext.SetSynchronizationContext(context)
            ' Without this, showing the window would install a plain WinForms context over the
            ' recorder, and the Async Sub's exception would be lost.
            WindowsFormsSynchronizationContext.AutoInstall = False
            Window().Show()
            Pump(Function() context.Failure IsNot Nothing)
            WindowsFormsSynchronizationContext.AutoInstall = True
            Assert.IsType(Of NullReferenceException)(context.Failure)
        End Sub)
    End Sub

    <Fact>
    Sub PostDataSendsUuidAndMessageToPostUrl()
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add(Configuration.ConfigurationManager.AppSettings("postUrl"))
        listener.Start()
        GlobalVars.UUID = Guid.NewGuid.ToString()
        Call New JsonPost().postData("COM port busy")
        ' postData returns at once; the request is read through the listener, which allows 10
        ' seconds for it to arrive.
        Dim request = listener.GetContextAsync()
        Assert.True(request.Wait(10000))
        Dim record = Newtonsoft.Json.Linq.JObject.Parse(New StreamReader(request.Result.Request.InputStream).ReadToEnd())
        ' The field names come from the anonymous type in postData, which takes them from
        ' GlobalVars.UUID and the message parameter.
        Assert.Equal(GlobalVars.UUID, record("UUID").ToString())
        Assert.Equal("COM port busy", record("message").ToString())
        listener.Close()
    End Sub
End Class
