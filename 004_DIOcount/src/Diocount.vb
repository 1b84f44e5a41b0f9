Option Strict Off
Option Explicit On
Partial Friend Class Diocount
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Private Shared m_vb6FormDefInstance As Diocount
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As Diocount
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag makes the constructor register this new form as the default instance.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Diocount()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Diocount)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	Const DIOcountVERSION As String = "1.00"
	
	Dim nStatus As Integer
	Dim szErrorText As String
	Dim szText As String
	
	Dim nPciDioHandle As BCT_HANDLE
	Dim pPciDioBoardId As BCT_BOARD_ID
	
	Private Sub OutputMessage(ByRef szErr As String)
		Status.Text = szErr & vbCrLf & Status.Text
	End Sub
	
	Private Sub Diocount_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		lblVersion.Text = lblVersion.Text & DIOcountVERSION
		
		szErrorText = Space(120)
		
		OutputMessage("Initialising a handle for use by the pacer")
		
		'Initialise a handle for use by the pacer
		nStatus = BCTInitHandle(nPciDioHandle)
		' Failures here and below are only logged, and the next steps still run.
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitHandle returned: " & szErrorText)
		End If
		
		OutputMessage("Setting up the board ID structure")
		
		'We need to fill in the id structure with the ID of the board we're
		'checking.
		nStatus = BCTGetBoardId(pPciDioBoardId, PCI_DIO, 0)
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTGetBoardId returned: " & szErrorText)
		End If
		
		OutputMessage("Opening the handle")
		
		'Open a connection to the specified board
		nStatus = BCTOpen(nPciDioHandle, pPciDioBoardId, BCT_8254, 0, BCT_CLK_0)
		If nStatus <> 0 Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
	End Sub
	
	''' <summary>
	''' The handle is closed before the board ID used to open it is released. Neither status is
	''' checked.
	''' </summary>
	Private Sub Diocount_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		
		'Close the handle
		nStatus = BCTClose(nPciDioHandle)
		
		'We need to release the member of the array of BOARD_IDs
		nStatus = BCTReleaseBoardId(pPciDioBoardId)
		
	End Sub
	
	''' <summary>
	''' Runs on every GetCount tick (Interval 1) on the UI thread, so the form does not respond
	''' while BCTWait runs.
	''' </summary>
	Private Sub GetCount_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetCount.Tick
		
		Dim nCount As Short
		
		'Read the 16-bit counter value.
		nStatus = BCTReadPort16(nPciDioHandle, nCount)
		
		'Allow other processes to run so that they can finish. When BCTWait
		'returns without a "Still Busy" condition we know that the command has
		'completed
		If nStatus = BCT_IO_PENDING Then
			' After the wait, nStatus holds BCTWait's result, so a wait failure is reported below
			' under the BCTReadPort16 label. BCT_IO_PENDING still counts as success.
			nStatus = BCTWait(nPciDioHandle, INFINITE)
		End If
		
		'Check for errors
		If Not (nStatus = 0) And Not (nStatus = BCT_IO_PENDING) Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTReadPort16 returned: " & szErrorText)
		Else 
			' Hex of a Short prints its 16-bit pattern without leading zeros, so a raw value of -1
			' shows as FFFF and 10 shows as A.
			CountVal.Text = Hex(nCount)
		End If
		
	End Sub
	
	''' <summary>
	''' The timer is enabled even when programming the counter failed.
	''' </summary>
	Private Sub buttonStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttonStart.Click
		
		szErrorText = Space(120)
		
		OutputMessage("About to program the counter")
		
		'We need to set the counter/timer to count.
		nStatus = BCTProgramCounter(nPciDioHandle, BCT_EXTERN_COUNTER_INPUT1)
		'If it returns "Still Busy" then wait until it's no longer.
		If nStatus = BCT_IO_PENDING Then
			nStatus = BCTWait(nPciDioHandle, INFINITE)
		End If
		
		'If it returns a problem code then display the error.
		If Not (nStatus = 0) And Not (nStatus = BCT_IO_PENDING) Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTProgramCounter returned: " & szErrorText)
		End If
		
		'Enable the timer which displays the current count.
		GetCount.Enabled = True
		
	End Sub
	
	''' <summary>
	''' Only the polling stops; nothing is sent to the board.
	''' </summary>
	Private Sub buttonStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttonStop.Click
		
		OutputMessage("About to stop the counter")
		
		'Disable the timer which displays the count.
		GetCount.Enabled = False
		
	End Sub
End Class
