<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ErrCodeForm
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
	Public WithEvents Convert As System.Windows.Forms.Button
	Public WithEvents ErrCodeText As System.Windows.Forms.TextBox
	Public WithEvents ErrCodeNum As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrCodeText = New System.Windows.Forms.TextBox
        Me.ErrCodeNum = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.cmdConvert = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ErrCodeText
        '
        Me.ErrCodeText.AcceptsReturn = True
        Me.ErrCodeText.AutoSize = False
        Me.ErrCodeText.BackColor = System.Drawing.SystemColors.Window
        Me.ErrCodeText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ErrCodeText.Enabled = False
        Me.ErrCodeText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrCodeText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrCodeText.Location = New System.Drawing.Point(8, 96)
        Me.ErrCodeText.MaxLength = 0
        Me.ErrCodeText.Name = "ErrCodeText"
        Me.ErrCodeText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ErrCodeText.Size = New System.Drawing.Size(297, 25)
        Me.ErrCodeText.TabIndex = 3
        Me.ErrCodeText.Text = ""
        '
        'ErrCodeNum
        '
        Me.ErrCodeNum.AcceptsReturn = True
        Me.ErrCodeNum.AutoSize = False
        Me.ErrCodeNum.BackColor = System.Drawing.SystemColors.Window
        Me.ErrCodeNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ErrCodeNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrCodeNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrCodeNum.Location = New System.Drawing.Point(8, 32)
        Me.ErrCodeNum.MaxLength = 0
        Me.ErrCodeNum.Name = "ErrCodeNum"
        Me.ErrCodeNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ErrCodeNum.Size = New System.Drawing.Size(297, 25)
        Me.ErrCodeNum.TabIndex = 0
        Me.ErrCodeNum.Text = "00"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(161, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Resulting Error Text..."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(145, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Please enter the error code"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(184, 184)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(120, 16)
        Me.lblVersion.TabIndex = 11
        Me.lblVersion.Text = "VB.NET ErrCode V"
        '
        'cmdConvert
        '
        Me.cmdConvert.Location = New System.Drawing.Point(8, 136)
        Me.cmdConvert.Name = "cmdConvert"
        Me.cmdConvert.Size = New System.Drawing.Size(296, 32)
        Me.cmdConvert.TabIndex = 12
        Me.cmdConvert.Text = "Convert Error Code"
        '
        'ErrCodeForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(312, 213)
        Me.Controls.Add(Me.cmdConvert)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.ErrCodeText)
        Me.Controls.Add(Me.ErrCodeNum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "ErrCodeForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Convert Error Code to Text"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents cmdConvert As System.Windows.Forms.Button

End Class
