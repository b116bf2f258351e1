' One test a job of the InterfaceKit window, against the stand-in service.
Public Class InterfaceKitTests
    ''' <summary>The boxes that the window laid out for the digital outputs, in index order.</summary>
    Private Shared Function Outputs(ByVal window As Form) As List(Of CheckBox)
        ' Output boxes are told apart from input boxes by their empty Name, because the input
        ' boxes are named by index (see the attach test). The list keeps the order of the Controls
        ' collection, so a box's position stands for its output index.
        Return window.Controls.OfType(Of CheckBox)().Where(Function(b) b.Name = "").ToList()
    End Function

    ''' <summary>The box that the window laid out for the input or the sensor of that index.</summary>
    Private Shared Function Laid(Of T As Control)(ByVal window As Form, ByVal index As Integer) As T
        ' Single throws unless exactly one control of type T has that name. Filtering by type
        ' first lets an input CheckBox and a sensor TextBox share the same index name.
        Return window.Controls.OfType(Of T)().Single(Function(c) c.Name = CStr(index))
    End Function

    <Fact>
    Sub StartConnects()
        Dim window = Show(Of interfacekit_controller.Form1)()
        Assert.Equal("Not Connected", window.Controls("txtStatus").Text)
        Assert.True(Pump(Function() window.Controls("txtStatus").Text = "Connected"))
        window.Close()
    End Sub

    <Fact>
    Sub AttachShowsTheDeviceAndLaysOutItsBoxes()
        Dim window = Open(Of interfacekit_controller.Form1)()
        Assert.Equal({" 8", " 8", " 8", " " & Service.Ifkit.Serial, " " & Service.Ifkit.Version},
                     {"txtNumOutputs", "txtNumInputs", "txtNumSensors", "txtSerialNumber", "txtVersion"}.Select(Function(n) window.Controls(n).Text))
        Assert.Equal(8, Outputs(window).Count)
        Dim indexes = Enumerable.Range(0, 8).Select(Function(i) CStr(i))
        ' Input boxes must be named "0" to "7" in that order; here that means 8 inputs.
        Assert.Equal(indexes, window.Controls.OfType(Of CheckBox)().Where(Function(b) b.Name <> "").Select(Function(b) b.Name))
        ' Text boxes whose name does not start with "txt" are the sensor boxes, one for each of
        ' the 8 sensors.
        Assert.Equal(indexes, window.Controls.OfType(Of TextBox)().Where(Function(t) Not t.Name.StartsWith("txt")).Select(Function(t) t.Name))
        window.Close()
    End Sub

    <Fact>
    Sub ClickingAnOutputSwitchesIt()
        ' The service lives in the shared Stand module, so outputs left on by earlier tests would
        ' stay on. Clearing them means the expected states come only from these clicks.
        Array.Clear(Service.Ifkit.Outputs, 0, 8)
        Dim window = Open(Of interfacekit_controller.Form1)()
        Click(Outputs(window)(3))
        Click(Outputs(window)(6))
        ' Each click reaches the service over TCP, so the test pumps until both states arrive
        ' rather than checking at once.
        Assert.True(Pump(Function() Service.Ifkit.Outputs(3) And Service.Ifkit.Outputs(6)))
        Click(Outputs(window)(3))
        ' A second click on box 3 switches it off again, which leaves only output 6 on.
        Assert.True(Pump(Function() Service.Ifkit.Outputs.SequenceEqual({False, False, False, False, False, False, True, False})))
        window.Close()
    End Sub

    <Fact>
    Sub InputChangesCheckTheirBoxes()
        Dim window = Open(Of interfacekit_controller.Form1)()
        Service.Command("input 2 1")
        Service.Command("input 5 1")
        Service.Command("input 2 0")
        ' Input 2 is switched on and then off, so its box should end up unchecked.
        Assert.True(Pump(Function() Laid(Of CheckBox)(window, 5).Checked))
        Assert.False(Laid(Of CheckBox)(window, 2).Checked)
        window.Close()
    End Sub

    <Fact>
    Sub SensorChangesShowTheirValues()
        Dim window = Open(Of interfacekit_controller.Form1)()
        Service.Command("sensor 0 512")
        Service.Command("sensor 7 999")
        ' A sensor's value is shown as plain decimal text in the text box named by its index.
        Assert.True(Pump(Function() Laid(Of TextBox)(window, 7).Text = "999"))
        Assert.Equal("512", Laid(Of TextBox)(window, 0).Text)
        window.Close()
    End Sub

    <Fact>
    Sub ClickingAnInputShowsAMessage()
        Dim window = Open(Of interfacekit_controller.Form1)()
        ' The expected message text ends with the clicked input's index, 4.
        Assert.Equal({"You don't usually click an input 4"}, MessageBoxes(Sub() Click(Laid(Of CheckBox)(window, 4))))
        window.Close()
    End Sub

    <Fact>
    Sub DetachClosesTheWindow()
        ' Handing the shared helper the InterfaceKit device makes it send "detach ifkit" and then
        ' watch that device's client entry disappear.
        AssertDetachCloses(Of interfacekit_controller.Form1)(Service.Ifkit)
    End Sub

    <Fact>
    Sub ErrorShowsItsTextThenClosesTheWindow()
        AssertErrorShownThenClosed(Of interfacekit_controller.Form1)()
    End Sub

    <Fact>
    Sub ClosingClosesTheConnection()
        AssertClosingEndsTheConnection(Of interfacekit_controller.Form1)(Service.Ifkit)
    End Sub
End Class
