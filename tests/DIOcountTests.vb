Imports NUnit.Framework

Public Class DIOcountTests
    <Test> Public Sub StartShowsTheCountGoingDownAndStopFreezesIt()
        Using form = Open(Of DIOcount.Diocount)()
            StringAssert.DoesNotContain("returned", form.Status.Text)
            form.buttonStart.PerformClick()
            ' Each Pump lets the form's timer tick for 100 ms. CountVal is hex, so both readings
            ' are parsed base 16 to show that the count fell.
            Pump(100)
            Dim first As String = form.CountVal.Text
            Pump(100)
            Assert.Less(Convert.ToInt32(form.CountVal.Text, 16), Convert.ToInt32(first, 16))
            ' Mono draws no line of a label that it cannot fit whole.
            Assert.LessOrEqual(TextRenderer.MeasureText(form.CountVal.Text, form.CountVal.Font).Height, form.CountVal.Height)
            form.buttonStop.PerformClick()
            Dim stopped As String = form.CountVal.Text
            ' With the counter stopped, a further 100 ms must leave the shown value unchanged.
            Pump(100)
            Assert.AreEqual(stopped, form.CountVal.Text)
            form.Close()
        End Using
    End Sub
End Class
