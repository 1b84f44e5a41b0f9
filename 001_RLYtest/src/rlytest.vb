Option Strict Off
Option Explicit On
Friend Class rlytest
	Inherits System.Windows.Forms.Form
	'
	'This shows how to control the read and write cycle for PCI-RLY using the BCT interface

	Private Shared m_vb6FormDefInstance As rlytest
	Private Shared m_InitializingDefInstance As Boolean

	Public Const RLYtestVERSION As String = "1.00" 'local version number
	
	Dim nStatus As Integer 'track the status
	Dim szErrorText As String 'error string
	Dim szText As String 'general string
	Dim nPciRLYinHandle As BCT_HANDLE 'BCT handle for input port
	Dim nPciRLYoutHandle As BCT_HANDLE 'BCT handle for output port
	Dim pPciRLYBoardId As BCT_BOARD_ID 'BCTS board ID structure

	<System.STAThread()> Public Shared Sub Main()
		System.Windows.Forms.Application.Run(My.Forms.rlytest)
	End Sub

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Public Shared Property DefInstance() As rlytest
		Get
			' A form that has been disposed is replaced rather than returned.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' With this flag set, the constructor stores the new form as the default instance.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New rlytest()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As rlytest)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	Private Sub OutputMessage(ByRef szErr As String)
		' New messages go on top, so the latest status is always the first line.
		Status.Text = szErr & vbCrLf & Status.Text
	End Sub
	
	Private Sub rlytest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		lblVersion.Text = lblVersion.Text & RLYtestVERSION
		
		szErrorText = Space(120) 'set aside
		
		'Initialisation procedure to open the handle/comms port assuming:-
		'There is a PCI-RLY card installed at base address 1100 (1100 is the second entry in the BCT Explorer)
		'Pin 3 of JP1 has been fitted on the card to enable these control lines
		
		OutputMessage("Initialising a handle for use by the PCI-RLY input port")
		' Each step only logs its failure, and later steps still run. The handles and board ID
		' must be set up before BCTOpen uses them.
		nStatus = BCTInitHandle(nPciRLYinHandle)
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitHandle returned: " & szErrorText)
		End If
		
		OutputMessage("Initialising a handle for use by the PCI-RLY output port")
		nStatus = BCTInitHandle(nPciRLYoutHandle)
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitHandle returned: " & szErrorText)
		End If
		
		OutputMessage("Setting up the board ID structure")
		nStatus = BCTGetBoardId(pPciRLYBoardId, PCI_RLY, 0) '0 signifies first card found, must give a BCT_BOARD_ID structure
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTGetBoardId returned: " & szErrorText)
		End If
		
		nStatus = BCTInitPCIRelay(pPciRLYBoardId, 0)
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitPCIRelay returned: " & szErrorText)
		End If
		
		OutputMessage("Opening the input handle")
		nStatus = BCTOpen(nPciRLYinHandle, pPciRLYBoardId, BCT_RLY, 0, BCT_RLY_OPTO_IN)
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
		
		OutputMessage("Opening the output handle")
		nStatus = BCTOpen(nPciRLYoutHandle, pPciRLYBoardId, BCT_RLY, 0, BCT_RLY_RLY_OUT)
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
		
	End Sub
	
	Private Sub rlytest_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		
		'Close handles and release ID structure on close
		nStatus = BCTWritePort16(nPciRLYoutHandle, 0)
		nStatus = BCTClose(nPciRLYinHandle)
		nStatus = BCTClose(nPciRLYoutHandle)
		nStatus = BCTReleaseBoardId(pPciRLYBoardId)
		
	End Sub
	
	Private Sub buttonRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttonRead.Click
		
		Dim Val As Short
		szErrorText = Space(120) 'set aside
		
		OutputMessage("About to read from input port")
		nStatus = BCTReadPort16(nPciRLYinHandle, Val) 'Do the read
		' BCT_IO_PENDING means the read is still in the overlapped state. Waiting INFINITE blocks
		' until it finishes.
		If nStatus = BCT_IO_PENDING Then
			nStatus = BCTWait(nPciRLYinHandle, INFINITE) 'Wait for exit out of overlapped state (asynchronous)
		End If
		' BCT_IO_PENDING is shown as a normal read, with no error text.
		If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTReadPort16: " & szErrorText)
		Else
			' Val is a Short, so an input with the top bit set shows as its 16-bit pattern. For
			' example, -32767 shows as 8001.
			InpVal.Text = Hex(Val)
		End If
		
	End Sub
	
	Private Sub buttonWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttonWrite.Click
		Dim bOutVal As Byte
		
		szErrorText = Space(120) 'set aside
		
		OutputMessage("About to write to output port")
		' OutVal holds at most two hex digits, so a hex value always fits a byte. For example, "A5"
		' becomes &HA5 = 165. Empty or non-hex text is reported, and nothing is written.
		Try
			bOutVal = CByte("&H" & OutVal.Text)
		Catch
			OutputMessage("Output value is not hex: " & OutVal.Text)
			Exit Sub
		End Try
		nStatus = BCTWritePort(nPciRLYoutHandle, bOutVal)
		If nStatus = BCT_IO_PENDING Then
			nStatus = BCTWait(nPciRLYoutHandle, INFINITE) 'Wait for exit out of overlapped state (asynchronous)
		End If
		If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTWritePort8: " & szErrorText)
		End If
		
	End Sub
End Class
