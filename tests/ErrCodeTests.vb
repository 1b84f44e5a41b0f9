Imports NUnit.Framework

Public Class ErrCodeTests
    <Test> Public Sub ConvertShowsTheTextOfTheTypedCode()
        Using form = Open(Of ErrCode.ErrCodeForm)()
            ' The code is typed as decimal text.
            form.ErrCodeNum.Text = "5"
            form.cmdConvert.PerformClick()
            Assert.AreEqual("Chart of Account overflow", form.ErrCodeText.Text)
            ' Code 28 has no text of its own, so the form shows its fallback message.
            form.ErrCodeNum.Text = "28"
            form.cmdConvert.PerformClick()
            Assert.AreEqual("Unknown Error number", form.ErrCodeText.Text)
        End Using
    End Sub

    <Test> Public Sub TextThatIsNoNumberConvertsToNoText()
        Using form = Open(Of ErrCode.ErrCodeForm)()
            form.ErrCodeNum.Text = "abc"
            form.cmdConvert.PerformClick()
            ' Trim lets the form show spaces, but any visible text fails the test.
            Assert.AreEqual("", form.ErrCodeText.Text.Trim())
        End Using
    End Sub
End Class
