Option Strict Off
Option Explicit On
Partial Class wdtest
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

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Status = New System.Windows.Forms.TextBox
        Me.DisableWDT = New System.Windows.Forms.Button
        Me.RefreshRate = New System.Windows.Forms.TextBox
        Me.LimTemp = New System.Windows.Forms.TextBox
        Me.LimNeg12V = New System.Windows.Forms.TextBox
        Me.Lim12V = New System.Windows.Forms.TextBox
        Me.Lim5V = New System.Windows.Forms.TextBox
        Me.Lim3V = New System.Windows.Forms.TextBox
        Me.CurTemp = New System.Windows.Forms.TextBox
        Me.CurNeg12V = New System.Windows.Forms.TextBox
        Me.Cur12V = New System.Windows.Forms.TextBox
        Me.Cur5V = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.EnableWDT = New System.Windows.Forms.Button
        Me.Cur3V = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ResetWDT = New System.Windows.Forms.Timer(Me.components)
        Me.ReadWDT = New System.Windows.Forms.Timer(Me.components)
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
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
        Me.Status.Location = New System.Drawing.Point(8, 288)
        Me.Status.MaxLength = 0
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Status.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Status.Size = New System.Drawing.Size(385, 97)
        Me.Status.TabIndex = 20
        Me.Status.Text = ""
        '
        'DisableWDT
        '
        Me.DisableWDT.BackColor = System.Drawing.SystemColors.Control
        Me.DisableWDT.Cursor = System.Windows.Forms.Cursors.Default
        Me.DisableWDT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisableWDT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DisableWDT.Location = New System.Drawing.Point(216, 224)
        Me.DisableWDT.Name = "DisableWDT"
        Me.DisableWDT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DisableWDT.Size = New System.Drawing.Size(145, 41)
        Me.DisableWDT.TabIndex = 13
        Me.DisableWDT.Text = "&Disable Watchdog"
        '
        'RefreshRate
        '
        Me.RefreshRate.AcceptsReturn = True
        Me.RefreshRate.AutoSize = False
        Me.RefreshRate.BackColor = System.Drawing.SystemColors.Window
        Me.RefreshRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RefreshRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RefreshRate.Location = New System.Drawing.Point(240, 184)
        Me.RefreshRate.MaxLength = 0
        Me.RefreshRate.Name = "RefreshRate"
        Me.RefreshRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshRate.Size = New System.Drawing.Size(81, 25)
        Me.RefreshRate.TabIndex = 11
        Me.RefreshRate.Text = "2"
        Me.RefreshRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LimTemp
        '
        Me.LimTemp.AcceptsReturn = True
        Me.LimTemp.AutoSize = False
        Me.LimTemp.BackColor = System.Drawing.SystemColors.Window
        Me.LimTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LimTemp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LimTemp.Location = New System.Drawing.Point(240, 144)
        Me.LimTemp.MaxLength = 0
        Me.LimTemp.Name = "LimTemp"
        Me.LimTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimTemp.Size = New System.Drawing.Size(81, 25)
        Me.LimTemp.TabIndex = 10
        Me.LimTemp.Text = "40"
        Me.LimTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LimNeg12V
        '
        Me.LimNeg12V.AcceptsReturn = True
        Me.LimNeg12V.AutoSize = False
        Me.LimNeg12V.BackColor = System.Drawing.SystemColors.Window
        Me.LimNeg12V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LimNeg12V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimNeg12V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LimNeg12V.Location = New System.Drawing.Point(240, 120)
        Me.LimNeg12V.MaxLength = 0
        Me.LimNeg12V.Name = "LimNeg12V"
        Me.LimNeg12V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimNeg12V.Size = New System.Drawing.Size(81, 25)
        Me.LimNeg12V.TabIndex = 9
        Me.LimNeg12V.Text = "12.0"
        Me.LimNeg12V.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lim12V
        '
        Me.Lim12V.AcceptsReturn = True
        Me.Lim12V.AutoSize = False
        Me.Lim12V.BackColor = System.Drawing.SystemColors.Window
        Me.Lim12V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lim12V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lim12V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lim12V.Location = New System.Drawing.Point(240, 96)
        Me.Lim12V.MaxLength = 0
        Me.Lim12V.Name = "Lim12V"
        Me.Lim12V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lim12V.Size = New System.Drawing.Size(81, 25)
        Me.Lim12V.TabIndex = 8
        Me.Lim12V.Text = "12.5"
        Me.Lim12V.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lim5V
        '
        Me.Lim5V.AcceptsReturn = True
        Me.Lim5V.AutoSize = False
        Me.Lim5V.BackColor = System.Drawing.SystemColors.Window
        Me.Lim5V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lim5V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lim5V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lim5V.Location = New System.Drawing.Point(240, 72)
        Me.Lim5V.MaxLength = 0
        Me.Lim5V.Name = "Lim5V"
        Me.Lim5V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lim5V.Size = New System.Drawing.Size(81, 25)
        Me.Lim5V.TabIndex = 7
        Me.Lim5V.Text = "5.5"
        Me.Lim5V.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lim3V
        '
        Me.Lim3V.AcceptsReturn = True
        Me.Lim3V.AutoSize = False
        Me.Lim3V.BackColor = System.Drawing.SystemColors.Window
        Me.Lim3V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lim3V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lim3V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lim3V.Location = New System.Drawing.Point(240, 48)
        Me.Lim3V.MaxLength = 0
        Me.Lim3V.Name = "Lim3V"
        Me.Lim3V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lim3V.Size = New System.Drawing.Size(81, 25)
        Me.Lim3V.TabIndex = 6
        Me.Lim3V.Text = "3.45"
        Me.Lim3V.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CurTemp
        '
        Me.CurTemp.AcceptsReturn = True
        Me.CurTemp.AutoSize = False
        Me.CurTemp.BackColor = System.Drawing.SystemColors.Window
        Me.CurTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CurTemp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CurTemp.Location = New System.Drawing.Point(72, 144)
        Me.CurTemp.MaxLength = 0
        Me.CurTemp.Name = "CurTemp"
        Me.CurTemp.ReadOnly = True
        Me.CurTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CurTemp.Size = New System.Drawing.Size(81, 25)
        Me.CurTemp.TabIndex = 5
        Me.CurTemp.Text = ""
        Me.CurTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CurNeg12V
        '
        Me.CurNeg12V.AcceptsReturn = True
        Me.CurNeg12V.AutoSize = False
        Me.CurNeg12V.BackColor = System.Drawing.SystemColors.Window
        Me.CurNeg12V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CurNeg12V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurNeg12V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CurNeg12V.Location = New System.Drawing.Point(72, 120)
        Me.CurNeg12V.MaxLength = 0
        Me.CurNeg12V.Name = "CurNeg12V"
        Me.CurNeg12V.ReadOnly = True
        Me.CurNeg12V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CurNeg12V.Size = New System.Drawing.Size(81, 25)
        Me.CurNeg12V.TabIndex = 4
        Me.CurNeg12V.Text = ""
        Me.CurNeg12V.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Cur12V
        '
        Me.Cur12V.AcceptsReturn = True
        Me.Cur12V.AutoSize = False
        Me.Cur12V.BackColor = System.Drawing.SystemColors.Window
        Me.Cur12V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Cur12V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cur12V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cur12V.Location = New System.Drawing.Point(72, 96)
        Me.Cur12V.MaxLength = 0
        Me.Cur12V.Name = "Cur12V"
        Me.Cur12V.ReadOnly = True
        Me.Cur12V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cur12V.Size = New System.Drawing.Size(81, 25)
        Me.Cur12V.TabIndex = 3
        Me.Cur12V.Text = ""
        Me.Cur12V.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Cur5V
        '
        Me.Cur5V.AcceptsReturn = True
        Me.Cur5V.AutoSize = False
        Me.Cur5V.BackColor = System.Drawing.SystemColors.Window
        Me.Cur5V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Cur5V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cur5V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cur5V.Location = New System.Drawing.Point(72, 72)
        Me.Cur5V.MaxLength = 0
        Me.Cur5V.Name = "Cur5V"
        Me.Cur5V.ReadOnly = True
        Me.Cur5V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cur5V.Size = New System.Drawing.Size(81, 25)
        Me.Cur5V.TabIndex = 2
        Me.Cur5V.Text = ""
        Me.Cur5V.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.EnableWDT)
        Me.Frame1.Controls.Add(Me.Cur3V)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(385, 273)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "System Monitoring..."
        '
        'EnableWDT
        '
        Me.EnableWDT.BackColor = System.Drawing.SystemColors.Control
        Me.EnableWDT.Cursor = System.Windows.Forms.Cursors.Default
        Me.EnableWDT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableWDT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnableWDT.Location = New System.Drawing.Point(32, 216)
        Me.EnableWDT.Name = "EnableWDT"
        Me.EnableWDT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnableWDT.Size = New System.Drawing.Size(145, 41)
        Me.EnableWDT.TabIndex = 12
        Me.EnableWDT.Text = "&Enable Watchdog"
        '
        'Cur3V
        '
        Me.Cur3V.AcceptsReturn = True
        Me.Cur3V.AutoSize = False
        Me.Cur3V.BackColor = System.Drawing.SystemColors.Window
        Me.Cur3V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Cur3V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cur3V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cur3V.Location = New System.Drawing.Point(64, 40)
        Me.Cur3V.MaxLength = 0
        Me.Cur3V.Name = "Cur3V"
        Me.Cur3V.ReadOnly = True
        Me.Cur3V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cur3V.Size = New System.Drawing.Size(81, 25)
        Me.Cur3V.TabIndex = 1
        Me.Cur3V.Text = ""
        Me.Cur3V.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(216, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(113, 17)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Upper Limit"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(48, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(113, 17)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Current Setting"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(72, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(161, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Refresh rate in ??s"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(144, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(89, 17)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Temp"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(144, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "-12V"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(144, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "12V"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(144, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "5V"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(144, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "3V3"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ResetWDT
        '
        Me.ResetWDT.Interval = 1
        '
        'ReadWDT
        '
        Me.ReadWDT.Interval = 3000
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(256, 392)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(128, 16)
        Me.lblVersion.TabIndex = 21
        Me.lblVersion.Text = "VB.NET WDtest V"
        '
        'wdtest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(402, 414)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.DisableWDT)
        Me.Controls.Add(Me.RefreshRate)
        Me.Controls.Add(Me.LimTemp)
        Me.Controls.Add(Me.LimNeg12V)
        Me.Controls.Add(Me.Lim12V)
        Me.Controls.Add(Me.Lim5V)
        Me.Controls.Add(Me.Lim3V)
        Me.Controls.Add(Me.CurTemp)
        Me.Controls.Add(Me.CurNeg12V)
        Me.Controls.Add(Me.Cur12V)
        Me.Controls.Add(Me.Cur5V)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "wdtest"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "PCI-WDT Test Program"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Status As System.Windows.Forms.TextBox
    Public WithEvents DisableWDT As System.Windows.Forms.Button
    Public WithEvents RefreshRate As System.Windows.Forms.TextBox
    Public WithEvents LimTemp As System.Windows.Forms.TextBox
    Public WithEvents LimNeg12V As System.Windows.Forms.TextBox
    Public WithEvents Lim12V As System.Windows.Forms.TextBox
    Public WithEvents Lim5V As System.Windows.Forms.TextBox
    Public WithEvents Lim3V As System.Windows.Forms.TextBox
    Public WithEvents CurTemp As System.Windows.Forms.TextBox
    Public WithEvents CurNeg12V As System.Windows.Forms.TextBox
    Public WithEvents Cur12V As System.Windows.Forms.TextBox
    Public WithEvents Cur5V As System.Windows.Forms.TextBox
    Public WithEvents ResetWDT As System.Windows.Forms.Timer
    Public WithEvents ReadWDT As System.Windows.Forms.Timer
    Public WithEvents EnableWDT As System.Windows.Forms.Button
    Public WithEvents Cur3V As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
#End Region 
End Class
