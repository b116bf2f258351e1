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
        Me.txtNumOutputs = New System.Windows.Forms.TextBox
        Me.lblNumOutputs = New System.Windows.Forms.Label
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.lblSerialNumber = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNumInputs = New System.Windows.Forms.TextBox
        Me.txtNumSensors = New System.Windows.Forms.TextBox
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtNumOutputs
        '
        Me.txtNumOutputs.Location = New System.Drawing.Point(12, 150)
        Me.txtNumOutputs.Name = "txtNumOutputs"
        Me.txtNumOutputs.Size = New System.Drawing.Size(29, 20)
        Me.txtNumOutputs.TabIndex = 35
        '
        'lblNumOutputs
        '
        Me.lblNumOutputs.AutoSize = True
        Me.lblNumOutputs.Location = New System.Drawing.Point(12, 134)
        Me.lblNumOutputs.Name = "lblNumOutputs"
        Me.lblNumOutputs.Size = New System.Drawing.Size(76, 13)
        Me.lblNumOutputs.TabIndex = 34
        Me.lblNumOutputs.Text = "Digital Outputs"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(102, 70)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(85, 20)
        Me.txtSerialNumber.TabIndex = 33
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(102, 42)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(85, 20)
        Me.txtStatus.TabIndex = 32
        Me.txtStatus.Text = "Not Connected"
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Location = New System.Drawing.Point(9, 77)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(73, 13)
        Me.lblSerialNumber.TabIndex = 31
        Me.lblSerialNumber.Text = "Serial Number"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(9, 45)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 30
        Me.lblStatus.Text = "Status"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Version"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(99, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Digital Inputs"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(182, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Analog Inputs"
        '
        'txtNumInputs
        '
        Me.txtNumInputs.Location = New System.Drawing.Point(102, 150)
        Me.txtNumInputs.Name = "txtNumInputs"
        Me.txtNumInputs.Size = New System.Drawing.Size(29, 20)
        Me.txtNumInputs.TabIndex = 43
        '
        'txtNumSensors
        '
        Me.txtNumSensors.Location = New System.Drawing.Point(185, 150)
        Me.txtNumSensors.Name = "txtNumSensors"
        Me.txtNumSensors.Size = New System.Drawing.Size(29, 20)
        Me.txtNumSensors.TabIndex = 44
        '
        'txtVersion
        '
        Me.txtVersion.Location = New System.Drawing.Point(102, 96)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.Size = New System.Drawing.Size(85, 20)
        Me.txtVersion.TabIndex = 45
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 512)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.txtNumSensors)
        Me.Controls.Add(Me.txtNumInputs)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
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
    Friend WithEvents txtNumOutputs As System.Windows.Forms.TextBox
    Friend WithEvents lblNumOutputs As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumInputs As System.Windows.Forms.TextBox
    Friend WithEvents txtNumSensors As System.Windows.Forms.TextBox
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox

End Class
