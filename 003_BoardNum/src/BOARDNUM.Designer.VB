Partial Friend Class BoardNum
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
    Public WithEvents ListBoards As System.Windows.Forms.Button
    Public WithEvents BoardList As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents GetBoardNum As System.Windows.Forms.Button
    Public WithEvents SerNum As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Status As System.Windows.Forms.TextBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents BoardIndex As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.ListBoards = New System.Windows.Forms.Button
        Me.BoardList = New System.Windows.Forms.TextBox
        Me.BoardIndex = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.GetBoardNum = New System.Windows.Forms.Button
        Me.SerNum = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Status = New System.Windows.Forms.TextBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.ListBoards)
        Me.Frame2.Controls.Add(Me.BoardList)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 152)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(385, 161)
        Me.Frame2.TabIndex = 7
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Enumerate Boards"
        '
        'ListBoards
        '
        Me.ListBoards.BackColor = System.Drawing.SystemColors.Control
        Me.ListBoards.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListBoards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ListBoards.Location = New System.Drawing.Point(16, 112)
        Me.ListBoards.Name = "ListBoards"
        Me.ListBoards.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListBoards.Size = New System.Drawing.Size(353, 41)
        Me.ListBoards.TabIndex = 9
        Me.ListBoards.Text = "&List All Boards In System"
        '
        'BoardList
        '
        Me.BoardList.AcceptsReturn = True
        Me.BoardList.AutoSize = False
        Me.BoardList.BackColor = System.Drawing.SystemColors.Window
        Me.BoardList.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.BoardList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoardList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BoardList.Location = New System.Drawing.Point(16, 24)
        Me.BoardList.MaxLength = 0
        Me.BoardList.Multiline = True
        Me.BoardList.Name = "BoardList"
        Me.BoardList.ReadOnly = True
        Me.BoardList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BoardList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BoardList.Size = New System.Drawing.Size(353, 73)
        Me.BoardList.TabIndex = 8
        Me.BoardList.Text = ""
        '
        'BoardIndex
        '
        Me.BoardIndex.AcceptsReturn = True
        Me.BoardIndex.AutoSize = False
        Me.BoardIndex.BackColor = System.Drawing.SystemColors.Window
        Me.BoardIndex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.BoardIndex.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoardIndex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BoardIndex.Location = New System.Drawing.Point(224, 48)
        Me.BoardIndex.MaxLength = 0
        Me.BoardIndex.Name = "BoardIndex"
        Me.BoardIndex.ReadOnly = True
        Me.BoardIndex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BoardIndex.Size = New System.Drawing.Size(129, 25)
        Me.BoardIndex.TabIndex = 3
        Me.BoardIndex.Text = ""
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.GetBoardNum)
        Me.Frame1.Controls.Add(Me.SerNum)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(385, 137)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Board Index Number"
        '
        'GetBoardNum
        '
        Me.GetBoardNum.BackColor = System.Drawing.SystemColors.Control
        Me.GetBoardNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetBoardNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetBoardNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetBoardNum.Location = New System.Drawing.Point(16, 80)
        Me.GetBoardNum.Name = "GetBoardNum"
        Me.GetBoardNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetBoardNum.Size = New System.Drawing.Size(353, 41)
        Me.GetBoardNum.TabIndex = 4
        Me.GetBoardNum.Text = "&Get Board Serial Number"
        '
        'SerNum
        '
        Me.SerNum.AcceptsReturn = True
        Me.SerNum.AutoSize = False
        Me.SerNum.BackColor = System.Drawing.SystemColors.Window
        Me.SerNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SerNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SerNum.Location = New System.Drawing.Point(32, 40)
        Me.SerNum.MaxLength = 0
        Me.SerNum.Name = "SerNum"
        Me.SerNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SerNum.Size = New System.Drawing.Size(129, 25)
        Me.SerNum.TabIndex = 2
        Me.SerNum.Text = ""
        Me.SerNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(216, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(129, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Board and Index Number"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Serial Number (Hex)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Status
        '
        Me.Status.AcceptsReturn = True
        Me.Status.AutoSize = False
        Me.Status.BackColor = System.Drawing.SystemColors.Window
        Me.Status.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Status.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Status.Location = New System.Drawing.Point(8, 320)
        Me.Status.MaxLength = 0
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Status.Size = New System.Drawing.Size(385, 81)
        Me.Status.TabIndex = 0
        Me.Status.Text = ""
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(256, 408)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(136, 16)
        Me.lblVersion.TabIndex = 10
        Me.lblVersion.Text = "VB.NET BoardNum V"
        '
        'BoardNum
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(402, 430)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.BoardIndex)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Status)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "BoardNum"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "PCI Data Acquisition Cards Serial Number Test"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
