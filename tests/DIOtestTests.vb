Imports NUnit.Framework

Public Class DIOtestTests
    <Test> Public Sub IsolatedInputsReadTheWrittenOutputsWhichCloseClears()
        Using form = Open(Of DIOtest.diotest)()
            StringAssert.DoesNotContain("returned", form.Status.Text)
            ' The isolated inputs should read back the 16-bit value written to the outputs.
            form.OutVal.Text = "1A2B"
            form.buttonWrite.PerformClick()
            form.buttonRead.PerformClick()
            Assert.AreEqual("1A2B", form.InpVal.Text)
            ' Empty text and five hex digits are both refused, with a status message naming the
            ' value.
            For Each value In {"", "12345"}
                form.OutVal.Text = value
                form.buttonWrite.PerformClick()
                StringAssert.StartsWith("Output value is not 16-bit hex: " & value, form.Status.Text)
            Next
            ' The refused writes must leave the outputs at 1A2B.
            form.buttonRead.PerformClick()
            Assert.AreEqual("1A2B", form.InpVal.Text)
            form.Close()
        End Using
        ' A new form that reads 0 shows that the first form's Close cleared the outputs.
        Using form = Open(Of DIOtest.diotest)()
            form.buttonRead.PerformClick()
            Assert.AreEqual("0", form.InpVal.Text)
            form.Close()
        End Using
    End Sub
End Class
