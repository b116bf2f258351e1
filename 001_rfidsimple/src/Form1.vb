Public Class Form1
    Dim tagCount As Integer

    Private WithEvents RFID1 As PhidgetsNET.PhidgetRFID

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Create the RFID component
        RFID1 = New PhidgetsNET.PhidgetRFID()

        RFID1.OpenRemoteIP("localhost", 5001, -1, "pass")

        txtStatus.Text = "Not Connected"
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lvPhidgetInfo.MultiColumn = False
        ' The header is an ordinary list item; tag rows rely on it holding index 0.
        lvPhidgetInfo.Items.Insert(0, "TagID             Count")
    End Sub

    Private Sub RFID1_Attach(ByVal sender As Object, ByVal e As PhidgetsNET.AttachEventArgs) Handles RFID1.Attach
        Label1.Text = "Phidget RFID Reader has Attached"

        'Update the form
        txtStatus.Text = "Connected"
        txtNumOutputs.Text = RFID1.GetNumOutputs()
        ' Str adds a leading space for positive numbers, e.g. 12345 becomes " 12345".
        txtSerialNumber.Text = Str(RFID1.GetSerialNumber)

        'Enable the reader and show it on its CheckBox
        RFID1.SetOutputState(3, True)
        ' Setting Checked raises CheckedChanged, which sends the same output state again.
        CheckBox3.Checked = True

        'Turn on the onboard LED and show it on its CheckBox
        RFID1.SetOutputState(2, True)
        CheckBox2.Checked = True
    End Sub

    Private Sub RFID1_Detach(ByVal sender As Object, ByVal e As PhidgetsNET.DetachEventArgs) Handles RFID1.Detach
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RFID1.Close()
    End Sub

    Private Sub RFID1_Error(ByVal sender As Object, ByVal e As PhidgetsNET.ErrorEventArgs) Handles RFID1.Error
        MessageBox.Show(e.getError)
        Me.Close()
    End Sub

    Private Sub RFID1_Tag(ByVal sender As Object, ByVal e As PhidgetsNET.TagEventArgs) Handles RFID1.Tag
        'Show the code of the most recent tag in the lvPhidgetInfo
        tagCount += 1
        lvPhidgetInfo.BeginUpdate()
        ' Insert at index 1 so the header row stays at index 0 and the newest tag appears directly
        ' under it. The number is the running total of all scans, so a third scan of any tag shows
        ' "<tag>   3".
        lvPhidgetInfo.Items.Insert(1, e.getTag & "   " & tagCount)
        lvPhidgetInfo.EndUpdate()
    End Sub

    '*******************************************
    '*      +5V Output
    '*******************************************
    Private Sub CheckBox0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox0.CheckedChanged
        ' CheckState converts to Boolean: Unchecked (0) is False, any other state is True.
        RFID1.SetOutputState(0, CheckBox0.CheckState)
    End Sub

    '*******************************************
    '*     External LED (front of reader)
    '*******************************************
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        RFID1.SetOutputState(1, CheckBox1.CheckState)
    End Sub

    '*******************************************
    '*   Onboard LED (Same one that is on when connected)
    '*******************************************
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        RFID1.SetOutputState(2, CheckBox2.CheckState)
    End Sub

    '*******************************************
    '*   Enable the reader
    '*******************************************
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        RFID1.SetOutputState(3, CheckBox3.CheckState)
    End Sub
End Class
