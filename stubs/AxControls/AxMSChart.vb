' Stand-in for the MSChart ActiveX control (AxMSChart20Lib.AxMSChart), which needs COM: a plain
' Windows Forms control with the members ADCtest uses. It keeps the value set at each Row and
' draws the values as a line, with the lowest and highest values of its scale at the left.
Namespace AxMSChart20Lib
    Public Class AxMSChart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly values As New List(Of Double)

        Public Property DataSource As Object
        Public Property OcxState As AxHost.State
        Public Property Row As Short = 1

        ' The value at the current Row, counted from 1; setting a row past the last adds rows.
        Public Property Data As String
            Get
                Return CStr(values(Row - 1))
            End Get
            Set(ByVal value As String)
                Do While values.Count < Row
                    values.Add(0)
                Loop
                values(Row - 1) = CDbl(value)
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
            If values.Count < 2 Then Return
            Dim low As Double = Math.Min(0, values.Min())
            Dim high As Double = Math.Max(low + 1, values.Max())
            Dim points(values.Count - 1) As PointF
            For i As Integer = 0 To values.Count - 1
                points(i) = New PointF(CSng(i * (Width - 1) / (values.Count - 1)), CSng(4 + (Height - 9) * (high - values(i)) / (high - low)))
            Next
            e.Graphics.DrawLines(Pens.Blue, points)
            e.Graphics.DrawString(CStr(high), Font, Brushes.Black, 2, 6)
            e.Graphics.DrawString(CStr(low), Font, Brushes.Black, 2, Height - Font.Height - 6)
        End Sub
    End Class
End Namespace
