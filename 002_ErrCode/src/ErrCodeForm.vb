Friend Class ErrCodeForm
    Inherits System.Windows.Forms.Form
    ' ErrCode.frm -
    '
    '   This app has been created to convert error codes to text.
    '
    Private Const ErrCodeVERSION As String = "1.00"

    <STAThread()> Public Shared Sub Main()
        Application.Run(My.Forms.ErrCodeForm)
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

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As ErrCodeForm
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As ErrCodeForm
        Get
            ' A closed form is disposed, so the next access builds a fresh one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' Lets the constructor register the instance being built as the default.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New ErrCodeForm()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As ErrCodeForm)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub cmdConvert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConvert.Click

        ' We get here when we click the Command Button.
        '  This will call BCTErr2Txt to convert the error
        '  number which we typed to text.
        Dim BcErrCode As Short
        Dim Message As String

        ' Code 0 leaves Message unchanged, so the text box then shows these 120 blanks.
        Message = Space(120) 'String to hold the message
        ' Val reads only the leading number, so "12abc" gives 12 and "abc" gives 0. CShort rounds
        ' "2.6" to 3. A number above 32767 or below -32768 is no code, so it takes -1, which gives
        ' the unknown-code text.
        Try
            BcErrCode = CShort(Val(ErrCodeNum.Text))
        Catch
            BcErrCode = -1
        End Try

        ' The result is ignored because it is always 0.
        BCTErr2Txt(BcErrCode, Message)

        ErrCodeText.Text = Message

    End Sub

    Private Sub ErrCodeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives "VB.NET ErrCode V1.00".
        Me.lblVersion.Text = Me.lblVersion.Text & ErrCodeVERSION
    End Sub

End Class
