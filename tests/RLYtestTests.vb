Imports NUnit.Framework

Public Class RLYtestTests
    <Test> Public Sub OptoInputsReadTheWrittenRelaysWhichCloseClears()
        Using form = Open(Of RLYtest.rlytest)()
            StringAssert.DoesNotContain("returned", form.Status.Text)
            ' Each relay pattern written should come back unchanged on the opto inputs.
            For Each value In {"A5", "3C"}
                form.OutVal.Text = value
                form.buttonWrite.PerformClick()
                form.buttonRead.PerformClick()
                Assert.AreEqual(value, form.InpVal.Text)
            Next
            ' Z is not hex, so the write is refused and the inputs still read the last good value,
            ' 3C.
            form.OutVal.Text = "Z"
            form.buttonWrite.PerformClick()
            form.buttonRead.PerformClick()
            StringAssert.Contains("Output value is not hex: Z", form.Status.Text)
            Assert.AreEqual("3C", form.InpVal.Text)
            form.Close()
        End Using
        ' A new form that reads 0 shows that Close cleared the relays.
        Using form = Open(Of RLYtest.rlytest)()
            form.buttonRead.PerformClick()
            Assert.AreEqual("0", form.InpVal.Text)
            form.Close()
        End Using
    End Sub

    <Test> Public Sub WithoutItsCardTheDriverErrorsAreLogged()
        ' Only a PCI-DIO board is listed, so no relay card exists for this form.
        Environment.SetEnvironmentVariable("BCDLL32_BOARDS", "18:0C01")
        Try
            Using form = Open(Of RLYtest.rlytest)()
                form.buttonRead.PerformClick()
                StringAssert.Contains("BCTGetBoardId returned: BCTERR_PCI_BOARD_NOT_FOUND", form.Status.Text)
                StringAssert.Contains("BCTOpen returned: Board not requested", form.Status.Text)
                ' The read's failure is at the start of Status, while the lookup and open errors
                ' are still found elsewhere in it.
                StringAssert.StartsWith("BCTReadPort16: Fail from DeviceIoControl in Windows", form.Status.Text)
                form.Close()
            End Using
        Finally
            ' This is cleared in Finally so later tests get the default boards.
            Environment.SetEnvironmentVariable("BCDLL32_BOARDS", Nothing)
        End Try
    End Sub
End Class
