' One test a job of the RFID reader window, against the stand-in service.
Public Class RfidTests
    Private Shared Function Box(ByVal window As Form, ByVal name As String) As CheckBox
        ' DirectCast throws if the named control is not a CheckBox. The reader's boxes are named
        ' CheckBox0 to CheckBox3.
        Return DirectCast(window.Controls(name), CheckBox)
    End Function

    <Fact>
    Sub StartShowsTheHeaderAndConnects()
        Dim window = Show(Of rfid_simple.Form1)()
        ' The header must already be item 0 before any tag is read.
        Assert.Equal("TagID             Count", DirectCast(window.Controls("lvPhidgetInfo"), ListBox).Items(0))
        Assert.Equal("Not Connected", window.Controls("txtStatus").Text)
        Assert.True(Pump(Function() window.Controls("txtStatus").Text = "Connected"))
        window.Close()
    End Sub

    <Fact>
    Sub AttachShowsTheReaderAndSwitchesOnOutputs3And2()
        ' Clearing the outputs means the expected {False, False, True, True} can come only from
        ' the window switching outputs 2 and 3 on at attach.
        Array.Clear(Service.Rfid.Outputs, 0, 4)
        Dim window = Open(Of rfid_simple.Form1)()
        Assert.Equal("Phidget RFID Reader has Attached", window.Controls("Label1").Text)
        Assert.Equal("4", window.Controls("txtNumOutputs").Text)
        Assert.Equal(" " & Service.Rfid.Serial, window.Controls("txtSerialNumber").Text)
        ' The boxes are checked as soon as attach is handled, but their outputs reach the service
        ' later, hence the Pump.
        Assert.True(Box(window, "CheckBox3").Checked And Box(window, "CheckBox2").Checked)
        Assert.True(Pump(Function() Service.Rfid.Outputs.SequenceEqual({False, False, True, True})))
        window.Close()
    End Sub

    <Fact>
    Sub EachTagGoesUnderTheHeaderWithTheRunningTotal()
        Dim window = Open(Of rfid_simple.Form1)()
        Dim list = DirectCast(window.Controls("lvPhidgetInfo"), ListBox)
        Service.Command("tag 0102ab34cd")
        Service.Command("tag 99ffee0011")
        Service.Command("tag 0102ab34cd")
        Assert.True(Pump(Function() list.Items.Count = 4))
        ' The count is a running total over all tags, not over one tag ID, and each new line goes
        ' straight under the header. So the first read of 0102ab34cd is at the bottom with 1, and
        ' its second read, the third tag overall, is at the top with 3.
        Assert.Equal({"TagID             Count", "0102ab34cd   3", "99ffee0011   2", "0102ab34cd   1"}, list.Items.Cast(Of String)())
        window.Close()
    End Sub

    <Fact>
    Sub CheckBoxesSwitchOutputs0To3()
        Dim window = Open(Of rfid_simple.Form1)()
        For i As Integer = 0 To 3
            ' Attach has already checked boxes 2 and 3, so one click on each box turns 0 and 1 on
            ' and 2 and 3 off.
            Click(Box(window, "CheckBox" & i))
        Next
        Assert.True(Pump(Function() Service.Rfid.Outputs.SequenceEqual({True, True, False, False})))
        window.Close()
    End Sub

    <Fact>
    Sub DetachClosesTheWindow()
        AssertDetachCloses(Of rfid_simple.Form1)(Service.Rfid)
    End Sub

    <Fact>
    Sub ErrorShowsItsTextThenClosesTheWindow()
        AssertErrorShownThenClosed(Of rfid_simple.Form1)()
    End Sub

    <Fact>
    Sub ClosingClosesTheConnection()
        AssertClosingEndsTheConnection(Of rfid_simple.Form1)(Service.Rfid)
    End Sub
End Class
