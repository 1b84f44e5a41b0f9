Friend Class BoardNum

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

    Private Shared m_vb6FormDefInstance As BoardNum
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As BoardNum
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New BoardNum
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As BoardNum)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Const BoardNumVERSION As String = "1.00" 'version of this program
    Dim nStatus As Integer
    Dim szErrorText As String
    Dim szText As String


    'Main sub.
    'If you have the 'Startup Object' set to 'Sub Main' then
    'this routine will be the first code called when the application is executed.
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.BoardNum) 'Show the module
    End Sub

    '
    'Adds a message to the top of the status box.
    '
    Private Sub OutputMessage(ByRef szErr As String)
        Status.Text = szErr & Chr(13) & Chr(10) & Status.Text
    End Sub

    '
    'This call finds the specified board's index number.
    'It then prints the board name and index number.
    '
    Private Sub GetBoardNum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetBoardNum.Click
        Dim BoardType As Short
        Dim brdIndex As Short


        szErrorText = Space(120)
        szText = Space(120)

        OutputMessage("About to call BCTFindBoardNo to get board number")
        nStatus = BCTFindBoardNo(Val("&H" & SerNum.Text), BoardType, brdIndex)

        If (nStatus <> 0) Then
            BCTErr2Txt(nStatus, szErrorText)
            OutputMessage("BCTFindBoardNo returned: " & szErrorText)
            BoardIndex.Text = ""
        Else
            If (BoardType = PCI_PIO) Then
                szText = "PCI-PIO"
            End If

            If (BoardType = PCI_DIO) Then
                szText = "PCI-DIO"
            End If

            If (BoardType = PCI_ADC) Then
                szText = "PCI-ADC"
            End If

            If (BoardType = PCI_WDT) Then
                szText = "PCI-WDT"
            End If

            If (BoardType = PCI_RLY) Then
                szText = "PCI-RLY"
            End If


            szText = szText & " Index number: " & Str(brdIndex)
            BoardIndex.Text = szText
        End If
    End Sub


    '
    'This routine grabs all boards in system using BCTEnumerateBoards
    'until BCTEnumerateBoards returns the end-of-list error
    '
    Private Sub ListBoards_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListBoards.Click
        Dim BoardType As Short
        Dim brdIndex As Short
        Dim SerNo As Integer
        Dim CurBoard As Short


        szErrorText = Space(120)
        szText = Space(120)

        CurBoard = 0

        BoardList.Text = ""

        ' we'll just search through all board numbers until BCTEnumerateBoards
        ' returns the end-of-list error
        Do
            nStatus = BCTEnumerateBoards(CurBoard, BoardType, brdIndex, SerNo)
            If nStatus = 0 Then
                szText = "Board " & Str(CurBoard) & " "
                If (BoardType = PCI_PIO) Then
                    szText = szText & "PCI-PIO"
                End If

                If (BoardType = PCI_DIO) Then
                    szText = szText & "PCI-DIO"
                End If

                If (BoardType = PCI_ADC) Then
                    szText = szText & "PCI-ADC"
                End If

                If (BoardType = PCI_WDT) Then
                    szText = szText & "PCI-WDT"
                End If

                If (BoardType = PCI_RLY) Then
                    szText = szText & "PCI-RLY"
                End If

                szText = szText & " serial number " & Hex(SerNo) & " index " & Str(brdIndex)
                BoardList.Text = BoardList.Text & szText & Chr(13) & Chr(10)
            End If

            CurBoard = CurBoard + 1

        Loop Until nStatus = BCTERR_PCI_BOARD_NOT_FOUND
    End Sub

    ' When the form is loaded, append the version number to the
    ' version label
    Private Sub BoardNum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = lblVersion.Text & BoardNumVERSION
    End Sub
End Class
