<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.lblSerialNumber = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblNumOutputs = New System.Windows.Forms.Label
        Me.txtNumOutputs = New System.Windows.Forms.TextBox
        Me.lvPhidgetInfo = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBox0 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(143, 492)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(85, 20)
        Me.txtSerialNumber.TabIndex = 21
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(143, 466)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(85, 20)
        Me.txtStatus.TabIndex = 19
        Me.txtStatus.Text = "Not Connected"
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Location = New System.Drawing.Point(65, 499)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(73, 13)
        Me.lblSerialNumber.TabIndex = 18
        Me.lblSerialNumber.Text = "Serial Number"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(101, 473)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 15
        Me.lblStatus.Text = "Status"
        '
        'lblNumOutputs
        '
        Me.lblNumOutputs.AutoSize = True
        Me.lblNumOutputs.Location = New System.Drawing.Point(42, 447)
        Me.lblNumOutputs.Name = "lblNumOutputs"
        Me.lblNumOutputs.Size = New System.Drawing.Size(96, 13)
        Me.lblNumOutputs.TabIndex = 22
        Me.lblNumOutputs.Text = "Number of Outputs"
        '
        'txtNumOutputs
        '
        Me.txtNumOutputs.Location = New System.Drawing.Point(143, 440)
        Me.txtNumOutputs.Name = "txtNumOutputs"
        Me.txtNumOutputs.Size = New System.Drawing.Size(29, 20)
        Me.txtNumOutputs.TabIndex = 23
        '
        'lvPhidgetInfo
        '
        Me.lvPhidgetInfo.FormattingEnabled = True
        Me.lvPhidgetInfo.Location = New System.Drawing.Point(15, 37)
        Me.lvPhidgetInfo.Name = "lvPhidgetInfo"
        Me.lvPhidgetInfo.Size = New System.Drawing.Size(265, 303)
        Me.lvPhidgetInfo.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Attach a Phidget RFID Reader"
        '
        'CheckBox0
        '
        Me.CheckBox0.AutoSize = True
        Me.CheckBox0.Location = New System.Drawing.Point(15, 346)
        Me.CheckBox0.Name = "CheckBox0"
        Me.CheckBox0.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox0.TabIndex = 26
        Me.CheckBox0.Tag = "0"
        Me.CheckBox0.Text = "DigitalOutput 0 - +5V Output"
        Me.CheckBox0.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(15, 369)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox1.TabIndex = 27
        Me.CheckBox1.Tag = "1"
        Me.CheckBox1.Text = "DigitalOutput 1 - LED"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(15, 392)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(170, 17)
        Me.CheckBox2.TabIndex = 28
        Me.CheckBox2.Tag = "2"
        Me.CheckBox2.Text = "DigitalOutput 2 - Onboard LED"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(15, 415)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(176, 17)
        Me.CheckBox3.TabIndex = 29
        Me.CheckBox3.Tag = "3"
        Me.CheckBox3.Text = "DigitalOutput 3 - Enable Reader"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 521)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox0)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvPhidgetInfo)
        Me.Controls.Add(Me.txtNumOutputs)
        Me.Controls.Add(Me.lblNumOutputs)
        Me.Controls.Add(Me.txtSerialNumber)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.lblSerialNumber)
        Me.Controls.Add(Me.lblStatus)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblNumOutputs As System.Windows.Forms.Label
    Friend WithEvents txtNumOutputs As System.Windows.Forms.TextBox
    Friend WithEvents lvPhidgetInfo As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox0 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox

End Class
