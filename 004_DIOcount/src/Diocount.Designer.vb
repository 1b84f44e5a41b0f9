Partial Friend Class Diocount
	Inherits System.Windows.Forms.Form
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Status As System.Windows.Forms.TextBox
	Public WithEvents GetCount As System.Windows.Forms.Timer
	Public WithEvents CountVal As System.Windows.Forms.Label
	Public WithEvents buttonStop As System.Windows.Forms.Button
	Public WithEvents buttonStart As System.Windows.Forms.Button
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Status = New System.Windows.Forms.TextBox
        Me.GetCount = New System.Windows.Forms.Timer(Me.components)
        Me.buttonStop = New System.Windows.Forms.Button
        Me.buttonStart = New System.Windows.Forms.Button
        Me.CountVal = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Status
        '
        Me.Status.AcceptsReturn = True
        Me.Status.AutoSize = False
        Me.Status.BackColor = System.Drawing.SystemColors.Window
        Me.Status.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Status.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Status.Location = New System.Drawing.Point(8, 128)
        Me.Status.MaxLength = 0
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Status.Size = New System.Drawing.Size(377, 73)
        Me.Status.TabIndex = 3
        Me.Status.Text = ""
        '
        'GetCount
        '
        Me.GetCount.Interval = 1
        '
        'buttonStop
        '
        Me.buttonStop.BackColor = System.Drawing.SystemColors.Control
        Me.buttonStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.buttonStop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.buttonStop.Location = New System.Drawing.Point(208, 88)
        Me.buttonStop.Name = "buttonStop"
        Me.buttonStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.buttonStop.Size = New System.Drawing.Size(177, 33)
        Me.buttonStop.TabIndex = 2
        Me.buttonStop.Text = "Sto&p"
        '
        'buttonStart
        '
        Me.buttonStart.BackColor = System.Drawing.SystemColors.Control
        Me.buttonStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.buttonStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.buttonStart.Location = New System.Drawing.Point(8, 88)
        Me.buttonStart.Name = "buttonStart"
        Me.buttonStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.buttonStart.Size = New System.Drawing.Size(177, 33)
        Me.buttonStart.TabIndex = 1
        Me.buttonStart.Text = "&Start"
        '
        'CountVal
        '
        Me.CountVal.BackColor = System.Drawing.SystemColors.Control
        Me.CountVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountVal.Font = New System.Drawing.Font("Courier New", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CountVal.Location = New System.Drawing.Point(8, 8)
        Me.CountVal.Name = "CountVal"
        Me.CountVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountVal.Size = New System.Drawing.Size(377, 80)
        Me.CountVal.TabIndex = 0
        Me.CountVal.Text = "FFFF"
        Me.CountVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(248, 216)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(136, 16)
        Me.lblVersion.TabIndex = 10
        Me.lblVersion.Text = "VB.NET DIOcount V"
        '
        'Diocount
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(394, 238)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.buttonStop)
        Me.Controls.Add(Me.buttonStart)
        Me.Controls.Add(Me.CountVal)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Diocount"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "PCI-DIO Counter"
        Me.ResumeLayout(False)

    End Sub
End Class
