' Drives a PCI-ADC board through the Header routines, from a form that logs each step to the
' Status box. On Load, the form sets up the shared board ID and three 8255 port handles, sets the
' port directions and opens the ports. The click handlers then use those open ports, or open an
' analog input or output handle just for their own operation and close it again. Closed closes the
' port handles and then releases the board ID. Most handlers follow one pattern: a nonzero status
' is turned into text by BCTErr2Txt, BCT_IO_PENDING is settled with BCTWait, and execution goes on
' even after a reported failure.
Option Explicit On

Partial Friend Class adctest
	Inherits System.Windows.Forms.Form

	
	''' <summary>
	''' Appended to the existing text of lblVersion when the form loads.
	''' </summary>
	Private Const ADCtestVERSION As String = "1.01"
	
	''' <summary>
	''' Status of the most recent Header call; `If nStatus Then` treats any nonzero value as a
	''' failure to report.
	''' </summary>
	Private nStatus As Integer
	''' <summary>
	''' Each handler refills this with 120 spaces before any BCTErr2Txt call writes into it.
	''' </summary>
	Private szErrorText As String
	Private szText As String
	
	''' <summary>
	''' Initialised and opened in Load, used by the port handlers, and closed in Closed.
	''' </summary>
	Private nPciAdcPortAHandle As Header.BCT_HANDLE
	Private nPciAdcPortBHandle As Header.BCT_HANDLE
	Private nPciAdcPortCHandle As Header.BCT_HANDLE

	''' <summary>
	''' Unlike the port handles, these are opened and closed within a single click handler.
	''' </summary>
	Private nPciAdcAnalOutHandle As Header.BCT_HANDLE
	Private nPciAdcAnalInHandle As Header.BCT_HANDLE

	''' <summary>
	''' Filled by BCTGetBoardId in Load, passed to every BCTOpen and mode call, and released last in
	''' Closed.
	''' </summary>
	Private pPciAdcBoardId As Header.BCT_BOARD_ID

    ''' <summary>
    ''' Registers itself as the default instance when DefInstance is creating it, or when this
    ''' form's type declares the assembly's entry point; any exception from that reflection check is
    ''' swallowed and leaves the default instance unset.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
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
    Private Shared m_vb6FormDefInstance As adctest
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Lazily creates a new form when none exists or the stored one is disposed; the flag tells the
    ''' constructor to register itself during that creation.
    ''' </summary>
    Public Shared Property DefInstance() As adctest
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New adctest()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As adctest)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

	''' <summary>
	''' Prepends the message, so the newest line is always at the top of Status.
	''' </summary>
	Private Sub OutputMessage(ByRef szErr As String)
		Status.Text = szErr & vbCrLf & Status.Text
	End Sub

	''' <summary>
	''' Opens analog input channel 0, runs auto-calibration at gain 1, shows the two returned means
	''' in hex, then closes the handle. A failed open is logged but calibration is still attempted.
	''' </summary>
	Private Sub AutoCal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AutoCal.Click
		Dim nMZero, nMFSD As Short

		szErrorText = Space(120)

		nStatus = Header.BCTOpen(nPciAdcAnalInHandle, pPciAdcBoardId, Header.BCT_AIN, 0, Header.BCT_CHAN_0)
		If nStatus Then
			Header.BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
		nStatus = Header.BCTAutoCalAin(nPciAdcAnalInHandle, Header.PCIADC_AIN_GAIN_1, nMZero, nMFSD)
		' BCT_IO_PENDING is not an error here; it is followed by BCTWait on the same handle, whose
		' result replaces nStatus.
		If nStatus = Header.BCT_IO_PENDING Then
			nStatus = Header.BCTWait(nPciAdcAnalInHandle, Header.INFINITE)
		End If
		' Only statuses other than 0 and BCT_IO_PENDING are reported, and the means are shown only
		' when neither is reported.
		If nStatus <> 0 And nStatus <> Header.BCT_IO_PENDING Then
			Header.BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTAutoCalAin returned: " & szErrorText)
		Else
			' Hex of a Short shows negatives in two's complement, e.g. -1 displays as FFFF.
			MeanZero.Text = Hex(nMZero)
			MeanFSD.Text = Hex(nMFSD)
		End If
		nStatus = Header.BCTClose(nPciAdcAnalInHandle)
		If nStatus Then
			Header.BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTClose returned: " & szErrorText)
		End If
	End Sub

	''' <summary>
	''' Order matters: BCTGetBoardId must fill pPciAdcBoardId before the mode call and the BCTOpen
	''' calls, which all take it. A failure at any step is only logged, and the later steps still
	''' run.
	''' </summary>
	Private Sub adctest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = lblVersion.Text & ADCtestVERSION

        szErrorText = Space(120)

        OutputMessage("Initialising handles for use by the IO tests")

        nStatus = Header.BCTInitHandle(nPciAdcPortAHandle)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTInitHandle returned: " & szErrorText)
        End If

        nStatus = Header.BCTInitHandle(nPciAdcPortBHandle)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTInitHandle returned: " & szErrorText)
        End If

        nStatus = Header.BCTInitHandle(nPciAdcPortCHandle)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTInitHandle returned: " & szErrorText)
        End If

        OutputMessage("Setting up the board ID structure")
        nStatus = Header.BCTGetBoardId(pPciAdcBoardId, Header.PCI_ADC, 0)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTGetBoardId returned: " & szErrorText)
        End If

        OutputMessage("Setting the PCI-ADC 8255 port directions")
        ' Sets port A as output, B as input and C as OUTIN, which matches the handlers: they write
        ' A, read B, write C's upper nibble and read its lower nibble.
        nStatus = Header.BCTInit8255Modes(pPciAdcBoardId, _
            0, Header.MODE_0, _
            Header.OUTPUT8, Header.INPUT8, _
            Header.OUTIN)

        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTInit8255Modes returned: " & szErrorText)
        End If

        OutputMessage("Opening the handles")
        nStatus = Header.BCTOpen(nPciAdcPortAHandle, pPciAdcBoardId, Header.BCT_8255, 0, Header.BCT_PORT_A)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTOpen returned: " & szErrorText)
        End If

        nStatus = Header.BCTOpen(nPciAdcPortBHandle, pPciAdcBoardId, Header.BCT_8255, 0, Header.BCT_PORT_B)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTOpen returned: " & szErrorText)
        End If

        nStatus = Header.BCTOpen(nPciAdcPortCHandle, pPciAdcBoardId, Header.BCT_8255, 0, Header.BCT_PORT_C)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTOpen returned: " & szErrorText)
        End If

    End Sub

	''' <summary>
	''' Statuses are ignored here; the board ID is released only after all three ports are closed.
	''' </summary>
	Private Sub adctest_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		nStatus = Header.BCTClose(nPciAdcPortAHandle)
		nStatus = Header.BCTClose(nPciAdcPortBHandle)
		nStatus = Header.BCTClose(nPciAdcPortCHandle)
		nStatus = Header.BCTReleaseBoardId(pPciAdcBoardId)
	End Sub

	''' <summary>
	''' Allocates a buffer, acquires the pacer, opens analog input channel 0 and reads a block. It
	''' then closes the handle, releases the pacer and unpacks the bytes into the AnalInData grid,
	''' with each step logged but not stopping the next.
	''' </summary>
	Private Sub GetData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetData.Click
		Dim nIndex As Short
		Dim nAinValue As Short
        Dim pBuffer As Header.BCT_BUFFER = Nothing

		szErrorText = Space(120)

        ' The loop below reads indexes 0 through 999, so the allocation must be at least 1000.
        nStatus = Header.BCTAllocate(pBuffer, 1000)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTAllocate returned: " & szErrorText)
        End If
		nStatus = Header.BCTAcquireAPacer(pPciAdcBoardId)
		If nStatus Then
			Header.BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTAcquireAPacer returned: " & szErrorText)
		End If
		nStatus = Header.BCTOpen(nPciAdcAnalInHandle, pPciAdcBoardId, Header.BCT_AIN, 0, Header.BCT_CHAN_0)
		If nStatus Then
			Header.BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTOpen returned: " & szErrorText)
		End If
		' The 500 passed here matches the loop below, which consumes 500 two-byte values from the
		' buffer.
		nStatus = Header.BCTReadBlockAin(pPciAdcBoardId, nPciAdcAnalInHandle, Header.BCT_CHAN_0, _
			Header.PCIADC_AIN_GAIN_1, Header.PCIADC_AIN_MODE_SINGLE, pBuffer, 500, 10000)
		If nStatus = Header.BCT_IO_PENDING Then
			nStatus = Header.BCTWait(nPciAdcAnalInHandle, Header.INFINITE)
		End If
		If nStatus <> 0 And nStatus <> Header.BCT_IO_PENDING Then
			Header.BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTReadBlockAin returned: " & szErrorText)
		End If
		nStatus = Header.BCTClose(nPciAdcAnalInHandle)
		If nStatus Then
			Header.BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTClose returned: " & szErrorText)
		End If
		nStatus = Header.BCTReleaseAPacer(pPciAdcBoardId)
		If nStatus Then
			Header.BCTErr2Txt(nStatus, szErrorText)
			OutputMessage("BCTReleaseAPacer returned: " & szErrorText)
		End If
		'    Break into high bytes / low bytes and join
		'    Convert to voltage value
		'    Put the values into the chart
		For nIndex = 0 To 998 Step 2
			' Little-endian join: bytes 34h at nIndex and 12h at nIndex+1 give 12h*256+34h = 4660.
			nAinValue = (pBuffer.Buffer(nIndex + 1) * 256) + pBuffer.Buffer(nIndex)
			' Scales by 5/2048 and floors with Int; 4660*5/2048 = 11.38 gives 11, and 2048 gives
			' 5.
			nAinValue = Int(nAinValue * 5 / 2048)

            With AnalInData
                ' Each byte pair becomes one grid row: index 0 goes to row 1, and index 998 to row
                ' 500.
                .Row = Int(nIndex / 2) + 1
                .Data = nAinValue
            End With
        Next nIndex

	End Sub

    ''' <summary>
    ''' Writes the hex value from PortAOut to port A, then reads port B and shows it as two hex
    ''' digits.
    ''' </summary>
    Private Sub LoopAtoB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LoopAtoB.Click
        Dim bPortAData, bPortBData As Byte
        Dim eError As Exception

        szErrorText = Space(120)

        Try
            ' Convert.ToByte in base 16 accepts the "0x" prefix. Text such as "7F" gives 127,
            ' while empty text, non-hex text or a value above FF throws and falls back to 255.
            bPortAData = Convert.ToByte("0x" & PortAOut.Text, 16)
        Catch eError
            bPortAData = 255
        End Try

        OutputMessage("Writing to 8255 port A")
        nStatus = Header.BCTWritePort(nPciAdcPortAHandle, bPortAData)
        If nStatus = Header.BCT_IO_PENDING Then
            nStatus = Header.BCTWait(nPciAdcPortAHandle, Header.INFINITE)
        End If
        If nStatus <> 0 And nStatus <> Header.BCT_IO_PENDING Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTWritePort returned: " & szErrorText)
        End If

        ' Preset before the read so PortBIn shows FF if the read leaves the variable unchanged.
        bPortBData = 255

        OutputMessage("Reading back 8255 port B")
        nStatus = Header.BCTReadPort(nPciAdcPortBHandle, bPortBData)
        If nStatus = Header.BCT_IO_PENDING Then
            nStatus = Header.BCTWait(nPciAdcPortBHandle, Header.INFINITE)
        End If
        If nStatus <> 0 And nStatus <> Header.BCT_IO_PENDING Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTReadPort returned: " & szErrorText)
        Else
            ' X2 pads to two digits, e.g. 10 shows as "0A".
            PortBIn.Text = String.Format("{0:X2}", bPortBData)
        End If
    End Sub

    ''' <summary>
    ''' Writes a 0 to F value to the upper nibble of port C, then reads the port back and shows only
    ''' its lower nibble.
    ''' </summary>
    Private Sub SetPortC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetPortC.Click
        Dim bPortData As Byte
        Dim eError As Exception

        szErrorText = Space(120)

        Try
            ' Parse failures fall back to 15, and parsed values above 15 are clamped to 15 just
            ' below.
            bPortData = Convert.ToByte("0x" & PortCOut.Text, 16)
        Catch eError
            bPortData = 15
        End Try
        If bPortData < 0 Or bPortData > 15 Then
            bPortData = 15
        End If

        ' Moves the value into bits 4 to 7: A (10) becomes A0h (160), and 15 becomes F0h (240).
        bPortData = bPortData * 16

        OutputMessage("Writing to 8255 port C upper nibble")
        nStatus = Header.BCTWritePort(nPciAdcPortCHandle, bPortData)
        If nStatus = Header.BCT_IO_PENDING Then
            nStatus = Header.BCTWait(nPciAdcPortCHandle, Header.INFINITE)
        End If
        If nStatus <> 0 And nStatus <> Header.BCT_IO_PENDING Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTWritePort returned: " & szErrorText)
        End If

        OutputMessage("Reading back 8255 port C lower nibble")
        ' The same variable receives the read, replacing the value that was written.
        nStatus = Header.BCTReadPort(nPciAdcPortCHandle, bPortData)
        If nStatus = Header.BCT_IO_PENDING Then
            nStatus = Header.BCTWait(nPciAdcPortCHandle, Header.INFINITE)
        End If
        If nStatus <> 0 And nStatus <> Header.BCT_IO_PENDING Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTReadPort returned: " & szErrorText)
        Else
            ' Masks off the upper nibble, e.g. a read of A5h shows "5".
            bPortData = bPortData And &HF
            PortCIn.Text = String.Format("{0:X}", bPortData)
        End If
    End Sub

    ''' <summary>
    ''' Puts all four analog output channels in voltage mode, opens channel 0, writes a code derived
    ''' from VoltsOut.Value, then closes the handle.
    ''' </summary>
    Private Sub VoltsOut_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VoltsOut.ClickEvent
        Dim nVoltsValue As Short

        szErrorText = Space(120)

        nStatus = Header.BCTInitAOutModes(pPciAdcBoardId, 0, _
            Header.BCT_AOUT_VOLTAGE, Header.BCT_AOUT_VOLTAGE, _
            Header.BCT_AOUT_VOLTAGE, Header.BCT_AOUT_VOLTAGE)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTInitAOutModes returned: " & szErrorText)
        End If
        nStatus = Header.BCTOpen(nPciAdcAnalOutHandle, pPciAdcBoardId, Header.BCT_AOUT, 0, 0)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTOpen returned: " & szErrorText)
        End If

        ' The +10 offset makes -10 map to code 0.
        nVoltsValue = VoltsOut.Value + 10
        ' 204.75 per step, floored: Value 0 gives 20 times... rather, 10 times 204.75 = 2047.5,
        ' which becomes 2047; Value 10 gives 20 times 204.75 = 4095; Value -10 gives 0.
        nVoltsValue = Int(204.75 * nVoltsValue)

        ' The value must not be negative, or CUShort throws.
        nStatus = Header.BCTWritePort16(nPciAdcAnalOutHandle, CUShort(nVoltsValue))
        If nStatus = Header.BCT_IO_PENDING Then
            nStatus = Header.BCTWait(nPciAdcAnalOutHandle, Header.INFINITE)
        End If
        If nStatus <> 0 And nStatus <> Header.BCT_IO_PENDING Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTWritePort16 returned: " & szErrorText)
        End If

        ' Closed in every case, so the next click reopens channel 0 from scratch.
        nStatus = Header.BCTClose(nPciAdcAnalOutHandle)
        If nStatus Then
            Header.BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTClose returned: " & szErrorText)
        End If
    End Sub
End Class
