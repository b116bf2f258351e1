''' <summary>
''' Shows a Phidgets interface kit reached through a remote connection on the local machine, and
''' lets the user switch its digital outputs. Load opens the connection. When the device attaches,
''' the Attach handler reads its channel counts and builds one checkbox per output, one checkbox per
''' input and one textbox per sensor, keeping the input and sensor controls in arrays indexed by
''' channel. InputChange and SensorChange write into those arrays, so they depend on Attach having
''' run first. Detach, error and form closing all end in IFK.Close through FormClosing.
''' </summary>
Public Class Form1
    Dim WithEvents IFK As PhidgetsNET.PhidgetInterfaceKit
    Dim input_checkboxes() As CheckBox
    Dim sensor_textboxes() As TextBox

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IFK = New PhidgetsNET.PhidgetInterfaceKit()
        IFK.OpenRemoteIP("localhost", 5001, -1, "pass")
        ' The status stays like this until the Attach event fires.
        txtStatus.Text = "Not Connected"
    End Sub

    Public Sub IFK_Attach(ByVal sender As Object, ByVal e As PhidgetsNET.AttachEventArgs) Handles IFK.Attach
        txtStatus.Text = "Connected"

        txtNumOutputs.Text = Str(IFK.GetNumOutputs())
        txtNumInputs.Text = Str(IFK.GetNumInputs())
        txtNumSensors.Text = Str(IFK.GetNumSensors())
        txtSerialNumber.Text = Str(IFK.GetSerialNumber())
        txtVersion.Text = Str(IFK.GetDeviceVersion())

        ' Each array has one slot per channel, indexed 0 to count-1, so device event indexes can
        ' address it directly.
        ReDim input_checkboxes(IFK.GetNumInputs() - 1)
        ReDim sensor_textboxes(IFK.GetNumSensors() - 1)

        Dim output_cb As CheckBox
        Dim input_cb As CheckBox
        Dim sensor_tb As TextBox
        ' Each column is stacked 20 pixels apart from y=170, so channel 3 sits at y=230. Outputs,
        ' inputs and sensors sit at x=20, 110 and 185.
        For i As Integer = 0 To IFK.GetNumOutputs() - 1 Step 1
            output_cb = New CheckBox
            output_cb.Location = New System.Drawing.Point(20, 170 + i * 20)
            output_cb.Width = 20
            output_cb.TabIndex = i
            output_cb.Text = i.ToString
            ' ClickOutputs reads the channel number back from this Tag with CInt.
            output_cb.Tag = i.ToString
            AddHandler output_cb.Click, AddressOf ClickOutputs
            Me.Controls.Add(output_cb)
        Next

        For j As Integer = 0 To IFK.GetNumInputs() - 1 Step 1
            input_cb = New CheckBox
            input_cb.Location = New System.Drawing.Point(110, 170 + j * 20)
            input_cb.Width = 20
            input_cb.TabIndex = j
            input_cb.Tag = j.ToString
            input_cb.Name = j.ToString
            input_cb.Text = input_cb.Tag.ToString
            ' Clicking an input only shows a message. Its checkbox is meant to reflect device
            ' state set in IFK_InputChange.
            AddHandler input_cb.Click, AddressOf ClickInputs
            Me.Controls.Add(input_cb)
            input_checkboxes(j) = input_cb
        Next

        For k As Integer = 0 To IFK.GetNumSensors() - 1 Step 1
            sensor_tb = New TextBox
            sensor_tb.Location = New System.Drawing.Point(185, 170 + k * 20)
            sensor_tb.Width = 30
            sensor_tb.TabIndex = k
            sensor_tb.Tag = k.ToString
            sensor_tb.Name = k.ToString
            Me.Controls.Add(sensor_tb)
            sensor_textboxes(k) = sensor_tb
        Next
    End Sub

    Private Sub IFK_Detach(ByVal sender As System.Object, ByVal e As PhidgetsNET.DetachEventArgs) Handles IFK.Detach
        ' Closing raises FormClosing, which closes the connection that is still open after the detach.
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        IFK.Close()
    End Sub


    Private Sub IFK_Error(ByVal sender As System.Object, ByVal e As PhidgetsNET.ErrorEventArgs) Handles IFK.Error
        MessageBox.Show(e.getError())
        ' Closing raises FormClosing, which closes the connection.
        Me.Close()
    End Sub

    Private Sub ClickInputs(ByVal sender As Object, ByVal e As System.EventArgs)
        MessageBox.Show("You don't usually click an input " + DirectCast(sender, CheckBox).Tag.ToString())
    End Sub

    Private Sub ClickOutputs(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CheckState has already toggled when Click runs. Checked (1) becomes True and Unchecked
        ' (0) becomes False.
        IFK.SetOutputState(CInt(DirectCast(sender, CheckBox).Tag), CBool(DirectCast(sender, CheckBox).CheckState))
    End Sub
    Private Sub IFK_InputChange(ByVal sender As Object, ByVal e As PhidgetsNET.InputChangeEventArgs) Handles IFK.InputChange
        ' The event index selects the checkbox stored during Attach.
        input_checkboxes(e.getIndex()).Checked = e.getState()
    End Sub


    Private Sub IFK_SensorChange(ByVal sender As System.Object, ByVal e As PhidgetsNET.SensorChangeEventArgs) Handles IFK.SensorChange
        sensor_textboxes(e.getIndex()).Text = e.getSensorValue().ToString()
    End Sub
End Class
