' What the tests share: the stand-in service on the code's port and password, and ways to drive a window.
' The service is on one port, so the tests don't run in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Stand
    Public ReadOnly Service As DeviceService.Service

    ''' <summary>Starts the service before any of the module's members runs, so before a window connects.</summary>
    Sub New()
        Service = New DeviceService.Service(5001, "pass")
    End Sub

    ''' <summary>Pumps the window's messages until done holds or five seconds pass; returns done.</summary>
    Function Pump(ByVal done As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(5)
        Do Until done() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    ''' <summary>Creates a window and shows it as the program does, so that its Load runs.</summary>
    Function Show(Of T As {Form, New})() As T
        Dim window As New T()
        window.Show()
        Return window
    End Function

    ''' <summary>Shows a window and waits for its device to attach.</summary>
    Function Open(Of T As {Form, New})() As T
        Dim window = Show(Of T)()
        Assert.True(Pump(Function() window.Controls("txtStatus").Text = "Connected"))
        Return window
    End Function

    ''' <summary>Runs action and closes each message box that it shows; returns their texts.</summary>
    Function MessageBoxes(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer()
            timer.Interval = 50
            AddHandler timer.Tick, Sub()
                                       For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                           texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>Clicks a box as a user does: it toggles, then raises Click.</summary>
    Sub Click(ByVal box As CheckBox)
        GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    ''' <summary>Detaching the device at the service closes the window and its connection.</summary>
    Sub AssertDetachCloses(Of T As {Form, New})(ByVal device As DeviceService.Device)
        Dim window = Open(Of T)()
        Service.Command("detach " & device.Name)
        Assert.True(Pump(Function() window.IsDisposed))
        Assert.True(Pump(Function() Not Service.Clients.ContainsValue(device)))
    End Sub

    ''' <summary>A refused password shows the library's text in a message box, then the window closes.</summary>
    Sub AssertErrorShownThenClosed(Of T As {Form, New})()
        Service.Password = "other"
        Try
            Dim window As Form = Nothing
            Dim texts = MessageBoxes(Sub()
                                         window = Show(Of T)()
                                         Pump(Function() window.IsDisposed)
                                     End Sub)
            Assert.Equal({"The service refused the password"}, texts)
            Assert.True(window.IsDisposed)
        Finally
            Service.Password = "pass"
        End Try
    End Sub

    ''' <summary>Closing the window closes its connection to the service.</summary>
    Sub AssertClosingEndsTheConnection(Of T As {Form, New})(ByVal device As DeviceService.Device)
        Dim window = Open(Of T)()
        Assert.True(Service.Clients.ContainsValue(device))
        window.Close()
        Assert.True(Pump(Function() Not Service.Clients.ContainsValue(device)))
    End Sub
End Module
