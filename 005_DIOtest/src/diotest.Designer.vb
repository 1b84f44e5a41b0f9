Partial Class diotest
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Public WithEvents InpVal As System.Windows.Forms.TextBox
	Public WithEvents OutVal As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents buttonRead As System.Windows.Forms.Button
	Public WithEvents buttonWrite As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Status = New System.Windows.Forms.TextBox
        Me.buttonRead = New System.Windows.Forms.Button
        Me.buttonWrite = New System.Windows.Forms.Button
        Me.InpVal = New System.Windows.Forms.TextBox
        Me.OutVal = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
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
        Me.Status.Location = New System.Drawing.Point(8, 112)
        Me.Status.MaxLength = 0
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Status.Size = New System.Drawing.Size(377, 97)
        Me.Status.TabIndex = 4
        Me.Status.Text = ""
        '
        'buttonRead
        '
        Me.buttonRead.BackColor = System.Drawing.SystemColors.Control
        Me.buttonRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.buttonRead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.buttonRead.Location = New System.Drawing.Point(208, 64)
        Me.buttonRead.Name = "buttonRead"
        Me.buttonRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.buttonRead.Size = New System.Drawing.Size(145, 33)
        Me.buttonRead.TabIndex = 3
        Me.buttonRead.Text = "&Read"
        '
        'buttonWrite
        '
        Me.buttonWrite.BackColor = System.Drawing.SystemColors.Control
        Me.buttonWrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.buttonWrite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonWrite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.buttonWrite.Location = New System.Drawing.Point(32, 64)
        Me.buttonWrite.Name = "buttonWrite"
        Me.buttonWrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.buttonWrite.Size = New System.Drawing.Size(145, 33)
        Me.buttonWrite.TabIndex = 2
        Me.buttonWrite.Text = "&Write"
        '
        'InpVal
        '
        Me.InpVal.AcceptsReturn = True
        Me.InpVal.AutoSize = False
        Me.InpVal.BackColor = System.Drawing.SystemColors.Window
        Me.InpVal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InpVal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InpVal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InpVal.Location = New System.Drawing.Point(224, 24)
        Me.InpVal.MaxLength = 0
        Me.InpVal.Name = "InpVal"
        Me.InpVal.ReadOnly = True
        Me.InpVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InpVal.Size = New System.Drawing.Size(113, 25)
        Me.InpVal.TabIndex = 1
        Me.InpVal.Text = ""
        Me.InpVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OutVal
        '
        Me.OutVal.AcceptsReturn = True
        Me.OutVal.AutoSize = False
        Me.OutVal.BackColor = System.Drawing.SystemColors.Window
        Me.OutVal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.OutVal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutVal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OutVal.Location = New System.Drawing.Point(48, 24)
        Me.OutVal.MaxLength = 0
        Me.OutVal.Name = "OutVal"
        Me.OutVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OutVal.Size = New System.Drawing.Size(113, 25)
        Me.OutVal.TabIndex = 0
        Me.OutVal.Text = "0000"
        Me.OutVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(208, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(145, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Input Value (Hex)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(145, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Output Value (Hex)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(256, 216)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(128, 16)
        Me.lblVersion.TabIndex = 7
        Me.lblVersion.Text = "VB.NET DIOtest V"
        '
        'diotest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(393, 238)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.InpVal)
        Me.Controls.Add(Me.OutVal)
        Me.Controls.Add(Me.buttonRead)
        Me.Controls.Add(Me.buttonWrite)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "diotest"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "PCI-DIO Test Program"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
