' Stand-in for the Slider ActiveX control (AxMSComctlLib.AxSlider), which needs COM: a track bar
' with the range -10 to 10 that ADCtest's labels show, raising ClickEvent when the user clicks it
' or lets it go.
Namespace AxMSComctlLib
    Public Class AxSlider
        Inherits TrackBar

        Public Event ClickEvent As EventHandler

        Public Property OcxState As AxHost.State

        Public Sub New()
            Minimum = -10
            Maximum = 10
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace
