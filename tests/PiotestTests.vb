Imports NUnit.Framework

Public Class PiotestTests
    <Test> Public Sub PortBReadsWhatWasSetOnPortA()
        Using form = Open(Of Piotest.piotest)()
            StringAssert.DoesNotContain("returned", form.Status.Text)
            form.OutVal.Text = "7F"
            form.SetPio.PerformClick()
            Assert.AreEqual("7F", form.InVal.Text)
            form.OutVal.Text = "01"
            form.SetPio.PerformClick()
            ' Port B echoes port A in hex without a leading zero, so 01 reads back as 1.
            Assert.AreEqual("1", form.InVal.Text)
            ' Values over one byte, whether three or four digits long, are refused, with the value
            ' named in Status.
            For Each value In {"100", "FFFF"}
                form.OutVal.Text = value
                form.SetPio.PerformClick()
                StringAssert.StartsWith("Port A value is not one byte: " & value, form.Status.Text)
            Next
            form.Close()
        End Using
    End Sub

    <Test> Public Sub ThePacerStepsPortCThroughTheBlockUntilStoppedOrClosed()
        Using form = Open(Of Piotest.piotest)()
            form.StartPacer.PerformClick()
            ' While the pacer runs, port C's display must show more than three distinct values in
            ' 400 ms.
            Assert.Greater(ValuesShown(form), 3)
            form.StopPacer.PerformClick()
            ' ReadPacer is switched on by hand, so a display that holds one value means port C
            ' stopped changing, not that its reading was turned off.
            form.ReadPacer.Enabled = True
            Pump(50)
            Assert.AreEqual(1, ValuesShown(form))
            form.StartPacer.PerformClick()
            form.Close()
        End Using
        ' The pacer was started and then the form closed, so a fresh form that shows one value
        ' proves Close stopped it.
        Using form = Open(Of Piotest.piotest)()
            form.ReadPacer.Enabled = True
            Pump(50)
            Assert.AreEqual(1, ValuesShown(form))
            form.Close()
        End Using
    End Sub

    ' How many values port C's display shows in 400 ms.
    Private Function ValuesShown(ByVal form As Piotest.piotest) As Integer
        Dim seen As New HashSet(Of String)
        ' Twenty samples are taken 20 ms apart, and the set counts the distinct texts.
        For i As Integer = 1 To 20
            Pump(20)
            seen.Add(form.PacerRead.Text)
        Next
        Return seen.Count
    End Function
End Class
