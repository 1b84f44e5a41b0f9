Option Strict Off
Option Explicit On
Friend Class diotest
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' This is set only while DefInstance is building the form, so that instance becomes
			' the default.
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
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As diotest
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As diotest
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New diotest()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	'main.frm - Example program showing use of the PCI-DIO.DLL
	Public Const DIOtestVERSION As String = "1.00"
	Dim nStatus As Integer
	Dim szErrorText As String
	Dim szText As String
	Dim nPciDioHandle As BCT_HANDLE
	Dim pPciDioBoardId As BCT_BOARD_ID


    Private Sub OutputMessage(ByRef szErr As String)
        ' New messages go on top, so the newest is shown first.
        Status.Text = szErr & Chr(13) & Chr(10) & Status.Text
    End Sub

	Private Sub diotest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = lblVersion.Text & DIOtestVERSION

        szErrorText = Space(120)

        OutputMessage("Initialising a handle for use by the PCI-DIO")
        nStatus = BCTInitHandle(nPciDioHandle)
		' Any nonzero status is logged as an error, but the later setup steps still run.
		If (nStatus) Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitHandle returned: " & szErrorText)
		End If


        OutputMessage("Setting up the board ID structure")
		nStatus = BCTGetBoardId(pPciDioBoardId, PCI_DIO, 0)
		If (nStatus) Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTGetBoardId returned: " & szErrorText)
		End If

		nStatus = BCTInitPCIDio(pPciDioBoardId, 0)
		If (nStatus) Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTInitPCIDio returned: " & szErrorText)
		End If

		OutputMessage("Opening the handle")

		'open the first PCI-DIO card we find (series 0, i = 0)

        nStatus = BCTOpen(nPciDioHandle, pPciDioBoardId, BCT_ISODIG, 0, ISO_DIG_ALL16)
		If (nStatus) Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If

	End Sub

	Private Sub diotest_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		' The outputs must be cleared before BCTClose, while the handle is still open.
		nStatus = BCTWritePort16(nPciDioHandle, 0)

        nStatus = BCTClose(nPciDioHandle)
        nStatus = BCTReleaseBoardId(pPciDioBoardId)
    End Sub

	Private Sub buttonRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttonRead.Click

        szErrorText = Space(120)

		Dim nData As Short

		OutputMessage("About to read from input port")
        nStatus = BCTReadPort16(nPciDioHandle, nData)
        ' BCT_IO_PENDING is followed by BCTWait on the same handle, and is still not reported
        ' as an error, so the read value is shown.
        If nStatus = BCT_IO_PENDING Then
            nStatus = BCTWait(nPciDioHandle, INFINITE)
        End If

		If (nStatus <> 0) And (nStatus <> BCT_IO_PENDING) Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTReadPort16: " & szErrorText)
		Else
			' Hex of a Short shows a negative value as 16-bit two's complement, so -1 is shown as
			' FFFF.
			InpVal.Text = Hex(nData)
		End If

	End Sub

	Private Sub buttonWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttonWrite.Click
		Dim nOutVal As UShort

        szErrorText = Space(120)

		OutputMessage("About to write to output port")
        ' The "&H" prefix makes OutVal's text read as hex, so "1A" writes 26. Text that is empty,
        ' not hex or above FFFF is reported, and nothing is written.
        Try
            nOutVal = CUShort("&H" & OutVal.Text)
        Catch
            OutputMessage("Output value is not 16-bit hex: " & OutVal.Text)
            Exit Sub
        End Try
        nStatus = BCTWritePort16(nPciDioHandle, nOutVal)
        If nStatus = BCT_IO_PENDING Then
            nStatus = BCTWait(nPciDioHandle, INFINITE)
        End If


		If (nStatus <> 0) And (nStatus <> BCT_IO_PENDING) Then
			BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTWritePort16: " & szErrorText)
		End If

	End Sub

End Class
