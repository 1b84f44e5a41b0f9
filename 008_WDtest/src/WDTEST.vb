' A Windows Forms test panel that drives a watchdog board through the BCT calls, sharing one
' device handle and board ID held in fields. Load initialises the handle, fetches the board ID and
' opens the device, and every later handler depends on that. Enable sends the limits taken from
' the text boxes, the enable mask and the timeout, then starts two timers: ResetWDT refreshes the
' watchdog before each period ends, and ReadWDT polls and displays scaled readings. Disable writes
' a zero timeout and stops both timers, and closing the form closes the handle and releases the
' board ID.
Option Strict Off
Option Explicit On


Friend Class wdtest
	Inherits System.Windows.Forms.Form

    Private Shared m_vb6FormDefInstance As wdtest
    ''' <summary>
    ''' True only while the DefInstance getter is constructing a form, so that the constructor
    ''' adopts that new form as the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Overwritten by every device call, so it holds only the latest status.
    ''' </summary>
    Dim nStatus As Integer
    Dim nPciWdtHandle As BCT_HANDLE
    Dim pPciWdtBoardId As BCT_BOARD_ID
	''' <summary>
	''' Reset to 120 spaces at the start of each handler before it is passed to BCTErr2Txt.
	''' </summary>
	Dim szErrorText As String
    Dim szText As String

    Public Const WDtestVERSION As String = "1.00"

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Outside DefInstance, a form becomes the default only if its type declares the
                ' entry point. Any exception here, such as when the assembly has no entry point,
                ' leaves the default unset.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As wdtest
        Get
            ' A disposed default form is replaced, so a closed form is never handed out again.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New wdtest()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As wdtest)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ' Outputs informational messages for the user
    Private Sub OutputMessage(ByRef szErr As String)
        ' Prepends each message, so the newest line shows first.
        Status.Text = szErr & vbCrLf & Status.Text
    End Sub


    Private Sub DisableWDT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DisableWDT.Click
        szErrorText = Space(120)
        OutputMessage("About to disable the WDT using BCTWatchdog")
        ' A timeout of 0 disables the watchdog.
        nStatus = BCTWatchdog(nPciWdtHandle, BCT_WD_WRITE_TIMEOUT, 0)
        If nStatus = BCT_IO_PENDING Then
            nStatus = BCTWait(nPciWdtHandle, INFINITE)
        End If
        If nStatus <> 0 Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTWatchdog returned: " & szErrorText)
        End If
        ' The timers stop even if the call failed, so refreshes end either way.
        ReadWDT.Enabled = False
        ResetWDT.Enabled = False
    End Sub

    Private Sub EnableWDT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnableWDT.Click
        Dim setdata As BCT_WDT_SETDATA

        szErrorText = Space(120)
        ' Volts are divided by the volts-per-count step and rounded by CByte: "3.3" / 0.016 =
        ' 206.25 gives 206. Anything above 255.5 counts (about 4.09 V here) throws
        ' OverflowException, while empty text gives 0 through Val.
        setdata.IN0_High_3_3V = CByte(Val(Lim3V.Text) / 0.016)
        setdata.IN0_Low_3_3V = 0
        setdata.IN1_High_5V = CByte(Val(Lim5V.Text) / 0.0268)
        setdata.IN1_Low_5V = 0
        ' "12" / 0.064 = 187.5, which CByte rounds to even, giving 188.
        setdata.IN2_High_12V = CByte(Val(Lim12V.Text) / 0.064)
        setdata.IN2_Low_12V = 0
        ' Unused inputs get the full 0 to 255 range.
        setdata.IN3_High = 255
        setdata.IN3_Low = 0
        setdata.IN4_High = 255
        setdata.IN4_Low = 0
        ' Enter the magnitude; a negative entry overflows CByte.
        setdata.IN5_High_Minus12V = CByte(Val(LimNeg12V.Text) / 0.064)
        setdata.IN5_Low_Minus12V = 0
        setdata.IN6_High = 255
        setdata.IN6_Low = 0
        ' Unlike Val, CByte on text throws InvalidCastException for non-numeric input.
        setdata.OverTempHigh = CByte(LimTemp.Text)
        setdata.TempHysteresisLow = 0
        setdata.Fan1Count = 0
        setdata.Fan2count = 0
        setdata.Fan3count = 0
        setdata.FanRpm = 80


        OutputMessage("About to set the parameters for the watchdog")
        nStatus = BCTSetWdt(nPciWdtHandle, setdata)
        ' When BCT_IO_PENDING comes back, BCTWait's status replaces it on the same handle.
        If nStatus = BCT_IO_PENDING Then
            nStatus = BCTWait(nPciWdtHandle, INFINITE)
        End If
        ' A BCT_IO_PENDING left after waiting is not reported here.
        If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTSetWdt returned: " & szErrorText)
        End If

        ' Limits, enable mask and timeout are sent in this order. A failure is reported but does
        ' not stop the later steps or the timer start.
        nStatus = BCTWatchdog(nPciWdtHandle, BCT_WD_WRITE_ENABLE_MASK, 8)
        If nStatus = BCT_IO_PENDING Then
            nStatus = BCTWait(nPciWdtHandle, INFINITE)
        End If
        If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTWatchdog returned: " & szErrorText)
        End If
        nStatus = BCTWatchdog(nPciWdtHandle, BCT_WD_WRITE_TIMEOUT, CByte(Val(RefreshRate.Text)))
        If nStatus = BCT_IO_PENDING Then
            nStatus = BCTWait(nPciWdtHandle, INFINITE)
        End If
        If nStatus <> 0 And nStatus <> BCT_IO_PENDING Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTWatchdog returned: " & szErrorText)
        End If
        ' Fire 50 ms before each refresh period ends, of the whole seconds the watchdog was set
        ' to. For "2", and for "2.5", which CByte rounds to 2: 2 * 1000 - 50 = 1950 ms.
        ' Timer.Interval rejects values below 1, so the period must round to 1 s or more.
        ResetWDT.Interval = CInt((CByte(Val(RefreshRate.Text)) * 1000) - 50)
        ResetWDT.Enabled = True
        ReadWDT.Enabled = True
    End Sub

    ''' <summary>
    ''' The handle is initialised and the board ID fetched before BCTOpen, which takes both. Errors
    ''' are shown but do not stop the steps after them.
    ''' </summary>
    Private Sub wdtest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = lblVersion.Text & WDtestVERSION
        szErrorText = Space(120)
        OutputMessage("Initialising a handle for use by the watchdog")
        nStatus = BCTInitHandle(nPciWdtHandle)
        If nStatus <> 0 Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTInitHandle returned: " & szErrorText)
        End If
        OutputMessage("Setting up the board ID structure")
        nStatus = BCTGetBoardId(pPciWdtBoardId, PCI_WDT, 0)
        If nStatus <> 0 Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTGetBoardId returned: " & szErrorText)
        End If
        OutputMessage("Opening the handle")
        nStatus = BCTOpen(nPciWdtHandle, pPciWdtBoardId, BCT_WDT, 0, 0)
        If nStatus <> 0 Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTOpen returned: " & szErrorText)
        End If
    End Sub

	Private Sub wdtest_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		' Both statuses are ignored, since the form is closing.
		nStatus = BCTClose(nPciWdtHandle)
		nStatus = BCTReleaseBoardId(pPciWdtBoardId)
	End Sub

    Private Sub ReadWDT_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReadWDT.Tick
        Dim readdata As BCT_WDT_READDATA
        szErrorText = Space(120)
        nStatus = BCTReadWdt(nPciWdtHandle, readdata)
        If nStatus = BCT_IO_PENDING Then
            nStatus = BCTWait(nPciWdtHandle, INFINITE)
        End If
        If nStatus <> 0 Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTReadWdt returned: " & szErrorText)
        End If
        ' The count is multiplied by the same step used in Enable: 206 * 0.016 = 3.296.
        Cur3V.Text = CStr(readdata.IN0_3_3V * 0.016)
        Cur5V.Text = CStr(readdata.IN1_5V * 0.0268)
        Cur12V.Text = CStr(readdata.IN2_12V * 0.064)
        ' The minus sign is only added to the displayed text.
        CurNeg12V.Text = "-" & CStr(readdata.IN5_Minus12V * 0.064)
        ' Str puts a leading space before non-negative numbers.
        CurTemp.Text = Str(readdata.Temperature)
    End Sub

    Private Sub ResetWDT_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResetWDT.Tick
        szErrorText = Space(120)
        ' The RefreshRate text is read on each tick. If it is edited after Enable, the refresh
        ' value changes but the timer interval does not.
        nStatus = BCTWatchdog(nPciWdtHandle, BCT_WD_REFRESH_TIMEOUT, CByte(Val(RefreshRate.Text)))
        If nStatus = BCT_IO_PENDING Then
            nStatus = BCTWait(nPciWdtHandle, INFINITE)
        End If
        If nStatus <> 0 Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTWatchdog returned: " & szErrorText)
        End If
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment. My.Forms.wdtest supplies the form's default
    ''' instance.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        Application.Run(My.Forms.wdtest)
    End Sub
End Class
