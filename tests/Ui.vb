' Windows Forms wants its forms made, shown and pumped on one STA thread.
<Assembly: NUnit.Framework.Apartment(System.Threading.ApartmentState.STA)>

' Opens a program's form as its user sees it, and lets its timers run while a test waits.
Module Ui
    Function Open(Of T As {Form, New})() As T
        Dim form As New T
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Sub Pump(ByVal milliseconds As Integer)
        Dim endTime As Date = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < endTime
            Application.DoEvents()
            System.Threading.Thread.Sleep(5)
        Loop
    End Sub
End Module
