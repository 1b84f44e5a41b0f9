Option Strict Off
Option Explicit On

Friend Class piotest
	Inherits System.Windows.Forms.Form
	
	'------------------------------------------------------------------------------------
	' NAME:	piotest.frm
	'
	' DESCRIPTION: This is a simple test application to show how to use the
	' BCT functions to manipulate PCI-PIO boards.
	'
	'		>> 12 Bit Parallel I/O for PCI bus.
	'
	'------------------------------------------------------------------------------------
	' Version of PIOtest
	Const PIOtestVERSION As String = "1.00"
	
	' Variables
	Dim nStatus As Integer ' Function return status
	Dim szErrorText As String ' Description of error returned
	Dim szText As String ' Local status message
	
	''' <summary>
	''' These handles are opened in Load and closed in Closed.
	''' </summary>
	Dim nPciPio0PortAHandle As BCT_HANDLE ' Handle to PIO port block register
	Dim nPciPio0PortBHandle As BCT_HANDLE ' Handle to PIO port block register
	Dim nPciPio1PortAHandle As BCT_HANDLE ' Handle to PIO port block register
	Dim nPciPio0PortCHandle As BCT_HANDLE ' Handle to pacer
	
	Dim pPciPioBoardId As BCT_BOARD_ID ' Info about board
	Dim pPioBuffer As BCT_BUFFER ' IO buffer
	
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					' The start-up form's first instance is the default instance
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub
	
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As piotest
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As piotest
		Get
			' A disposed default instance is replaced by a new one. The flag lets the constructor
			' register itself as the default.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New piotest()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As piotest)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
#End Region 
	
	Private Sub OutputMessage(ByRef szErr As String)
		' The newest message is prepended, so the log reads newest first.
		Status.Text = szErr & vbCrLf & Status.Text
	End Sub
	
	Private Sub piotest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim nPciPio0 As Short ' PIO 0 number
		Dim nPciPio1 As Short ' PIO 1 number
		Dim nCtr As Short ' Temp variables
		
		
		lblVersion.Text = lblVersion.Text & PIOtestVERSION
		' Initialise Error code text holder
		szErrorText = Space(120)
		
		nPciPio0 = 0
		nPciPio1 = 1
		
		'+-------------------------------------------------------------------+
		' Initialise the handles for use by the IO tests
		OutputMessage("Initialising handles for use by the IO tests")
		' Each handle is initialised before BCTOpen uses it below. Failures are only logged, so
		' later steps run even after an error.
		nStatus = BCTInitHandle(nPciPio0PortAHandle)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitHandle returned: " & szErrorText)
		End If
		nStatus = BCTInitHandle(nPciPio0PortBHandle)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitHandle returned: " & szErrorText)
		End If
		nStatus = BCTInitHandle(nPciPio1PortAHandle)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitHandle returned: " & szErrorText)
		End If
		nStatus = BCTInitHandle(nPciPio0PortCHandle)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitHandle returned: " & szErrorText)
		End If
		
		OutputMessage("Setting up the board ID structure")
		' Opening the ports and setting the port modes both need this board ID, so it must be
		' filled first.
		nStatus = BCTGetBoardId(pPciPioBoardId, PCI_PIO, nPciPio0)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTGetBoardId returned: " & szErrorText)
		End If
		'+-------------------------------------------------------------------+
		
		' Set the configuration
		OutputMessage("Setting the PCI-PIO port directions")
		nStatus = BCTInit8255Modes(pPciPioBoardId, nPciPio0, MODE_0, OUTPUT8, INPUT8, ININ)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInit8255Modes returned: " & szErrorText)
		End If
		nStatus = BCTInit8255Modes(pPciPioBoardId, nPciPio1, MODE_0, OUTPUT8, NOCARE, NOCARE)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInit8255Modes returned: " & szErrorText)
		End If
		'+-------------------------------------------------------------------+
		' Open PCI-PIO port 0->2
		OutputMessage("Opening the handles")
		nStatus = BCTOpen(nPciPio0PortAHandle, pPciPioBoardId, BCT_8255, nPciPio0, BCT_PORT_A)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
		nStatus = BCTOpen(nPciPio0PortBHandle, pPciPioBoardId, BCT_8255, nPciPio0, BCT_PORT_B)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
		nStatus = BCTOpen(nPciPio1PortAHandle, pPciPioBoardId, BCT_8255, nPciPio1, BCT_PORT_A)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
		nStatus = BCTOpen(nPciPio0PortCHandle, pPciPioBoardId, BCT_8255, nPciPio0, BCT_PORT_C)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
		
		'+------------------------------------------------------------------+
		' Setup a simple buffer for the block mode test
		ReDim pPioBuffer.Buffer(16383)
		' Only the first 256 bytes carry data: 0 to 255 in order. nCtr stops at 255, so CByte
		' never overflows.
		pPioBuffer.Length = 256
		For nCtr = 0 To 255
			pPioBuffer.Buffer(nCtr) = CByte(nCtr)
		Next 
	End Sub
	
	''' <summary>
	''' The pacer is stopped before any port closes, and the board ID is released last, after every
	''' handle that uses it. Return statuses are not checked.
	''' </summary>
	Private Sub piotest_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		' Tidy up before exiting
		nStatus = BCTStopPacer(pPciPioBoardId)
		
		' Close all ports
		nStatus = BCTClose(nPciPio0PortAHandle)
		nStatus = BCTClose(nPciPio0PortBHandle)
		nStatus = BCTClose(nPciPio1PortAHandle)
		nStatus = BCTClose(nPciPio0PortCHandle)
		nStatus = BCTReleaseBoardId(pPciPioBoardId)
	End Sub
	
	Private Sub ReadPacer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReadPacer.Tick
		Dim nBuffer As Byte

		' Refilled with 120 spaces before each call, so BCTErr2Txt always gets a 120-character
		' string.
		szErrorText = Space(120)
		' Read port C periodically
		nStatus = BCTReadPort(nPciPio0PortCHandle, nBuffer)
		' BCT_IO_PENDING from the read is followed by an unbounded wait on the same handle
		' (INFINITE), and is not logged as an error.
		If nStatus = BCT_IO_PENDING Then
			nStatus = BCTWait(nPciPio0PortCHandle, INFINITE)
		End If
		' Both 0 and BCT_IO_PENDING count as success here, so nBuffer is shown in hex either way.
		If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTReadPort returned: " & szErrorText)
		Else
			PacerRead.Text = Hex(nBuffer)
		End If
	End Sub
	
	Private Sub SetPio_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetPio.Click
		Dim nBuffer As Byte ' Return value from read
		Dim nOutVal As Byte ' Value to write

		szErrorText = Space(120)
		' Write a value to PIO0 port A
		OutputMessage("Writing to PIO 0 port A")
		' Val reads the text as hex, so "7F" writes 127. Text above FF, or a four-digit value from
		' 8000 that Val gives as negative, does not fit a byte: it is reported, and nothing is
		' written or read.
		Try
			nOutVal = CByte(Val("&H" & OutVal.Text))
		Catch
			OutputMessage("Port A value is not one byte: " & OutVal.Text)
			Exit Sub
		End Try
		nStatus = BCTWritePort(nPciPio0PortAHandle, nOutVal)
		If nStatus = BCT_IO_PENDING Then
			nStatus = BCTWait(nPciPio0PortAHandle, INFINITE)
		End If
		If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTWritePort returned: " & szErrorText)
		End If
		
		' Read a value from PIO 0 port B
		OutputMessage("Reading back PIO 0 port B")
		nStatus = BCTReadPort(nPciPio0PortBHandle, nBuffer)
		If nStatus = BCT_IO_PENDING Then
			nStatus = BCTWait(nPciPio0PortBHandle, INFINITE)
		End If
		If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTReadPort returned: " & szErrorText)
		Else
			InVal.Text = Hex(nBuffer)
		End If
	End Sub
	
	Private Sub StartPacer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StartPacer.Click
		szErrorText = Space(120)
		OutputMessage("About to call BCTInitPacer")
		nStatus = BCTInitPacer(pPciPioBoardId)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitPacer returned: " & szErrorText)
		End If
		
		OutputMessage("About to call BCTAddPacerBlockIo")
		' The count of 256 matches pPioBuffer.Length set in Load and fits in the 16384-byte array.
		' On failure the pacer is stopped, but the start below still runs.
		nStatus = BCTAddPacerBlockIo(nPciPio1PortAHandle, pPciPioBoardId, BLOCK_REPEATED_WRITE, pPioBuffer, pPioBuffer, 256, 0)
		If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTAddPacerBlockIo returned: " & szErrorText)
			nStatus = BCTStopPacer(pPciPioBoardId)
		End If
		
		OutputMessage("About to start the pacer")
		nStatus = BCTStartPacer(pPciPioBoardId, 30)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTStartPacer returned: " & szErrorText)
		End If
		' The timer is enabled only after the pacer start, so port C polling begins every 10 ms
		' once the block output is set up.
		ReadPacer.Enabled = True
	End Sub
	
	Private Sub StopPacer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopPacer.Click
		szErrorText = Space(120)
		' The timer is disabled before the pacer stops, so no tick reads port C during the stop.
		ReadPacer.Enabled = False
		OutputMessage("About to stop the pacer with BCTStopPacer")
		nStatus = BCTStopPacer(pPciPioBoardId)
		If nStatus Then
			Call BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTStopPacer returned: " & szErrorText)
		End If
	End Sub
End Class
