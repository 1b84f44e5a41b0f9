Partial Class adctest
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(adctest))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.MeanFSD = New System.Windows.Forms.TextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.MeanZero = New System.Windows.Forms.TextBox
        Me.AutoCal = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PortBIn = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.GetData = New System.Windows.Forms.Button
        Me.AnalInData = New AxMSChart20Lib.AxMSChart
        Me.VoltsOut = New AxMSComctlLib.AxSlider
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.SetPortC = New System.Windows.Forms.Button
        Me.LoopAtoB = New System.Windows.Forms.Button
        Me.PortCIn = New System.Windows.Forms.TextBox
        Me.PortCOut = New System.Windows.Forms.TextBox
        Me.PortAOut = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Status = New System.Windows.Forms.TextBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.AnalInData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoltsOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MeanFSD
        '
        Me.MeanFSD.AcceptsReturn = True
        Me.MeanFSD.BackColor = System.Drawing.SystemColors.Window
        Me.MeanFSD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MeanFSD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanFSD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MeanFSD.Location = New System.Drawing.Point(448, 328)
        Me.MeanFSD.MaxLength = 0
        Me.MeanFSD.Name = "MeanFSD"
        Me.MeanFSD.ReadOnly = True
        Me.MeanFSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanFSD.Size = New System.Drawing.Size(113, 20)
        Me.MeanFSD.TabIndex = 23
        Me.MeanFSD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.MeanZero)
        Me.Frame3.Controls.Add(Me.AutoCal)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 304)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(569, 65)
        Me.Frame3.TabIndex = 20
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Auto Calibrate"
        '
        'MeanZero
        '
        Me.MeanZero.AcceptsReturn = True
        Me.MeanZero.BackColor = System.Drawing.SystemColors.Window
        Me.MeanZero.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MeanZero.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanZero.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MeanZero.Location = New System.Drawing.Point(256, 24)
        Me.MeanZero.MaxLength = 0
        Me.MeanZero.Name = "MeanZero"
        Me.MeanZero.ReadOnly = True
        Me.MeanZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanZero.Size = New System.Drawing.Size(113, 20)
        Me.MeanZero.TabIndex = 22
        Me.MeanZero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AutoCal
        '
        Me.AutoCal.BackColor = System.Drawing.SystemColors.Control
        Me.AutoCal.Cursor = System.Windows.Forms.Cursors.Default
        Me.AutoCal.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoCal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AutoCal.Location = New System.Drawing.Point(16, 24)
        Me.AutoCal.Name = "AutoCal"
        Me.AutoCal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AutoCal.Size = New System.Drawing.Size(161, 33)
        Me.AutoCal.TabIndex = 21
        Me.AutoCal.Text = "Auto Cali&brate"
        Me.AutoCal.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(376, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(97, 17)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Mean FSD"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(192, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(121, 17)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Mean Zero"
        '
        'PortBIn
        '
        Me.PortBIn.AcceptsReturn = True
        Me.PortBIn.BackColor = System.Drawing.SystemColors.Window
        Me.PortBIn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PortBIn.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortBIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PortBIn.Location = New System.Drawing.Point(160, 56)
        Me.PortBIn.MaxLength = 0
        Me.PortBIn.Name = "PortBIn"
        Me.PortBIn.ReadOnly = True
        Me.PortBIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortBIn.Size = New System.Drawing.Size(113, 20)
        Me.PortBIn.TabIndex = 4
        Me.PortBIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.GetData)
        Me.Frame2.Controls.Add(Me.AnalInData)
        Me.Frame2.Controls.Add(Me.VoltsOut)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(296, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(281, 289)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Analogue Functions"
        '
        'GetData
        '
        Me.GetData.BackColor = System.Drawing.SystemColors.Control
        Me.GetData.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetData.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetData.Location = New System.Drawing.Point(16, 232)
        Me.GetData.Name = "GetData"
        Me.GetData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetData.Size = New System.Drawing.Size(249, 41)
        Me.GetData.TabIndex = 19
        Me.GetData.Text = "&Get Analogue Data"
        Me.GetData.UseVisualStyleBackColor = False
        '
        'AnalInData
        '
        Me.AnalInData.DataSource = Nothing
        Me.AnalInData.Location = New System.Drawing.Point(8, 104)
        Me.AnalInData.Name = "AnalInData"
        Me.AnalInData.OcxState = CType(resources.GetObject("AnalInData.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AnalInData.Size = New System.Drawing.Size(265, 145)
        Me.AnalInData.TabIndex = 18
        '
        'VoltsOut
        '
        Me.VoltsOut.Location = New System.Drawing.Point(16, 40)
        Me.VoltsOut.Name = "VoltsOut"
        Me.VoltsOut.OcxState = CType(resources.GetObject("VoltsOut.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VoltsOut.Size = New System.Drawing.Size(249, 42)
        Me.VoltsOut.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(240, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(25, 17)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "10V"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(128, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(25, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "0V"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(32, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "-10V"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(249, 17)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Analogue Output A0 Voltage Selector"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.SetPortC)
        Me.Frame1.Controls.Add(Me.LoopAtoB)
        Me.Frame1.Controls.Add(Me.PortCIn)
        Me.Frame1.Controls.Add(Me.PortCOut)
        Me.Frame1.Controls.Add(Me.PortAOut)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(281, 289)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Digital IO Functions"
        '
        'SetPortC
        '
        Me.SetPortC.BackColor = System.Drawing.SystemColors.Control
        Me.SetPortC.Cursor = System.Windows.Forms.Cursors.Default
        Me.SetPortC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetPortC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetPortC.Location = New System.Drawing.Point(16, 232)
        Me.SetPortC.Name = "SetPortC"
        Me.SetPortC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SetPortC.Size = New System.Drawing.Size(249, 41)
        Me.SetPortC.TabIndex = 8
        Me.SetPortC.Text = "Set port &C looped upper nibble to lower nibble"
        Me.SetPortC.UseVisualStyleBackColor = False
        '
        'LoopAtoB
        '
        Me.LoopAtoB.BackColor = System.Drawing.SystemColors.Control
        Me.LoopAtoB.Cursor = System.Windows.Forms.Cursors.Default
        Me.LoopAtoB.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopAtoB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LoopAtoB.Location = New System.Drawing.Point(16, 96)
        Me.LoopAtoB.Name = "LoopAtoB"
        Me.LoopAtoB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LoopAtoB.Size = New System.Drawing.Size(249, 41)
        Me.LoopAtoB.TabIndex = 7
        Me.LoopAtoB.Text = "Set port &A looped to port B"
        Me.LoopAtoB.UseVisualStyleBackColor = False
        '
        'PortCIn
        '
        Me.PortCIn.AcceptsReturn = True
        Me.PortCIn.BackColor = System.Drawing.SystemColors.Window
        Me.PortCIn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PortCIn.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortCIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PortCIn.Location = New System.Drawing.Point(152, 184)
        Me.PortCIn.MaxLength = 0
        Me.PortCIn.Name = "PortCIn"
        Me.PortCIn.ReadOnly = True
        Me.PortCIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortCIn.Size = New System.Drawing.Size(113, 20)
        Me.PortCIn.TabIndex = 6
        Me.PortCIn.Text = "0"
        Me.PortCIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PortCOut
        '
        Me.PortCOut.AcceptsReturn = True
        Me.PortCOut.BackColor = System.Drawing.SystemColors.Window
        Me.PortCOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PortCOut.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortCOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PortCOut.Location = New System.Drawing.Point(16, 184)
        Me.PortCOut.MaxLength = 1
        Me.PortCOut.Name = "PortCOut"
        Me.PortCOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortCOut.Size = New System.Drawing.Size(113, 20)
        Me.PortCOut.TabIndex = 5
        Me.PortCOut.Text = "0"
        Me.PortCOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PortAOut
        '
        Me.PortAOut.AcceptsReturn = True
        Me.PortAOut.BackColor = System.Drawing.SystemColors.Window
        Me.PortAOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PortAOut.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortAOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PortAOut.Location = New System.Drawing.Point(16, 48)
        Me.PortAOut.MaxLength = 2
        Me.PortAOut.Name = "PortAOut"
        Me.PortAOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortAOut.Size = New System.Drawing.Size(113, 20)
        Me.PortAOut.TabIndex = 3
        Me.PortAOut.Text = "00"
        Me.PortAOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(152, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(113, 33)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Port C Input - Lower Nibble (hex)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 25)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Port C Output - Upper Nibble (hex)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(144, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(129, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Port B Input Value (hex)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Port A Output Value (hex)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Status
        '
        Me.Status.AcceptsReturn = True
        Me.Status.BackColor = System.Drawing.SystemColors.Window
        Me.Status.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Status.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Status.Location = New System.Drawing.Point(8, 376)
        Me.Status.MaxLength = 0
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Status.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Status.Size = New System.Drawing.Size(569, 73)
        Me.Status.TabIndex = 0
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(448, 464)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(128, 16)
        Me.lblVersion.TabIndex = 25
        Me.lblVersion.Text = "VB.NET ADCtest V"
        '
        'adctest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(585, 486)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.MeanFSD)
        Me.Controls.Add(Me.PortBIn)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "adctest"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "PCI-ADC Test Program"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.AnalInData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoltsOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
    Public WithEvents MeanFSD As System.Windows.Forms.TextBox
    Public WithEvents MeanZero As System.Windows.Forms.TextBox
    Public WithEvents AutoCal As System.Windows.Forms.Button
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents PortBIn As System.Windows.Forms.TextBox
    Public WithEvents GetData As System.Windows.Forms.Button
    Public WithEvents AnalInData As AxMSChart20Lib.AxMSChart
    Public WithEvents VoltsOut As AxMSComctlLib.AxSlider
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents SetPortC As System.Windows.Forms.Button
    Public WithEvents LoopAtoB As System.Windows.Forms.Button
    Public WithEvents PortCIn As System.Windows.Forms.TextBox
    Public WithEvents PortCOut As System.Windows.Forms.TextBox
    Public WithEvents PortAOut As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Status As System.Windows.Forms.TextBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
End Class
