Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class piotest
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso Not components Is Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents StopPacer As System.Windows.Forms.Button
	Public WithEvents StartPacer As System.Windows.Forms.Button
	Public WithEvents PacerRead As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents SetPio As System.Windows.Forms.Button
	Public WithEvents InVal As System.Windows.Forms.TextBox
	Public WithEvents OutVal As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Status As System.Windows.Forms.TextBox
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents ReadPacer As System.Windows.Forms.Timer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.StopPacer = New System.Windows.Forms.Button
		Me.StartPacer = New System.Windows.Forms.Button
		Me.PacerRead = New System.Windows.Forms.TextBox
		Me.ReadPacer = New System.Windows.Forms.Timer(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.SetPio = New System.Windows.Forms.Button
		Me.InVal = New System.Windows.Forms.TextBox
		Me.OutVal = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Status = New System.Windows.Forms.TextBox
		Me.lblVersion = New System.Windows.Forms.Label
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(StopPacer)
		Me.Frame2.Controls.Add(StartPacer)
		Me.Frame2.Controls.Add(PacerRead)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 152)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(457, 137)
		Me.Frame2.TabIndex = 2
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "PIO 1 - Paced IO"
		Me.StopPacer.BackColor = System.Drawing.SystemColors.Control
		Me.StopPacer.Cursor = System.Windows.Forms.Cursors.Default
		Me.StopPacer.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StopPacer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StopPacer.Location = New System.Drawing.Point(248, 80)
		Me.StopPacer.Name = "StopPacer"
		Me.StopPacer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StopPacer.Size = New System.Drawing.Size(169, 41)
		Me.StopPacer.TabIndex = 8
		Me.StopPacer.Text = "S&top Pacer"
		Me.StopPacer.UseVisualStyleBackColor = False
		Me.StartPacer.BackColor = System.Drawing.SystemColors.Control
		Me.StartPacer.Cursor = System.Windows.Forms.Cursors.Default
		Me.StartPacer.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StartPacer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StartPacer.Location = New System.Drawing.Point(32, 80)
		Me.StartPacer.Name = "StartPacer"
		Me.StartPacer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPacer.Size = New System.Drawing.Size(169, 41)
		Me.StartPacer.TabIndex = 7
		Me.StartPacer.Text = "Start &Pacer"
		Me.StartPacer.UseVisualStyleBackColor = False
		Me.PacerRead.AcceptsReturn = True
		Me.PacerRead.BackColor = System.Drawing.SystemColors.Window
		Me.PacerRead.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PacerRead.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PacerRead.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PacerRead.Location = New System.Drawing.Point(152, 32)
		Me.PacerRead.MaxLength = 0
		Me.PacerRead.Name = "PacerRead"
		Me.PacerRead.ReadOnly = True
		Me.PacerRead.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PacerRead.Size = New System.Drawing.Size(129, 25)
		Me.PacerRead.TabIndex = 6
		Me.PacerRead.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ReadPacer.Interval = 10
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(SetPio)
		Me.Frame1.Controls.Add(InVal)
		Me.Frame1.Controls.Add(OutVal)
		Me.Frame1.Controls.Add(Label2)
		Me.Frame1.Controls.Add(Label1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(457, 137)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "PIO 0 - Direct IO"
		Me.SetPio.BackColor = System.Drawing.SystemColors.Control
		Me.SetPio.Cursor = System.Windows.Forms.Cursors.Default
		Me.SetPio.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SetPio.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SetPio.Location = New System.Drawing.Point(40, 80)
		Me.SetPio.Name = "SetPio"
		Me.SetPio.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SetPio.Size = New System.Drawing.Size(361, 41)
		Me.SetPio.TabIndex = 5
		Me.SetPio.Text = "&Set PIO 0 port A and read PIO 0 port B"
		Me.SetPio.UseVisualStyleBackColor = False
		Me.InVal.AcceptsReturn = True
		Me.InVal.BackColor = System.Drawing.SystemColors.Window
		Me.InVal.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.InVal.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.InVal.ForeColor = System.Drawing.SystemColors.WindowText
		Me.InVal.Location = New System.Drawing.Point(248, 32)
		Me.InVal.MaxLength = 0
		Me.InVal.Name = "InVal"
		Me.InVal.ReadOnly = True
		Me.InVal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InVal.Size = New System.Drawing.Size(153, 25)
		Me.InVal.TabIndex = 4
		Me.InVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.OutVal.AcceptsReturn = True
		Me.OutVal.BackColor = System.Drawing.SystemColors.Window
		Me.OutVal.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.OutVal.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OutVal.ForeColor = System.Drawing.SystemColors.WindowText
		Me.OutVal.Location = New System.Drawing.Point(40, 32)
		Me.OutVal.MaxLength = 0
		Me.OutVal.Name = "OutVal"
		Me.OutVal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OutVal.Size = New System.Drawing.Size(153, 25)
		Me.OutVal.TabIndex = 3
		Me.OutVal.Text = "00"
		Me.OutVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(248, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(153, 17)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "Port B Input value (hex)"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(40, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(153, 17)
		Me.Label1.TabIndex = 9
		Me.Label1.Text = "Port A Output value (hex)"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Status.AcceptsReturn = True
		Me.Status.BackColor = System.Drawing.SystemColors.Window
		Me.Status.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Status.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Status.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Status.Location = New System.Drawing.Point(8, 296)
		Me.Status.MaxLength = 0
		Me.Status.Multiline = True
		Me.Status.Name = "Status"
		Me.Status.ReadOnly = True
		Me.Status.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Status.Size = New System.Drawing.Size(457, 89)
		Me.Status.TabIndex = 0
		Me.lblVersion.Location = New System.Drawing.Point(344, 400)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(120, 16)
		Me.lblVersion.TabIndex = 8
		Me.lblVersion.Text = "VB.NET PIOtest V"
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(473, 430)
		Me.Controls.Add(lblVersion)
		Me.Controls.Add(Frame2)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(Status)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "piotest"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "PCI-PIO Test Program"
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
