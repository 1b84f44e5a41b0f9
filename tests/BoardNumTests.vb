Imports NUnit.Framework

Public Class BoardNumTests
    <Test> Public Sub FindsTheBoardOfATypedSerialAndListsEveryBoard()
        ' Each entry pairs a board type number with a hex serial. The expected list shows 21 as
        ' PCI-RLY and 18 as PCI-DIO, serial 0C01 shown as C01, and indexes counted separately for
        ' each type.
        Environment.SetEnvironmentVariable("BCDLL32_BOARDS", "21:1A2B,18:0C01,18:0C02")
        Try
            Using form = Open(Of BoardNum.BoardNum)()
                form.SerNum.Text = "C02"
                form.GetBoardNum.PerformClick()
                Assert.AreEqual("PCI-DIO Index number:  1", form.BoardIndex.Text)
                form.ListBoards.PerformClick()
                Assert.AreEqual("Board  0 PCI-RLY serial number 1A2B index  0" & vbCrLf &
                                "Board  1 PCI-DIO serial number C01 index  0" & vbCrLf &
                                "Board  2 PCI-DIO serial number C02 index  1" & vbCrLf, form.BoardList.Text)
            End Using
        Finally
            ' This is cleared even when the test fails, so later tests see the driver's default
            ' boards.
            Environment.SetEnvironmentVariable("BCDLL32_BOARDS", Nothing)
        End Try
    End Sub

    <Test> Public Sub AnUnknownSerialShowsTheDriverErrorAndClearsTheAnswer()
        Using form = Open(Of BoardNum.BoardNum)()
            ' With no variable set, the default boards include serial 2101 as PCI-RLY index 0.
            form.SerNum.Text = "2101"
            form.GetBoardNum.PerformClick()
            Assert.AreEqual("PCI-RLY Index number:  0", form.BoardIndex.Text)
            form.SerNum.Text = "7777"
            form.GetBoardNum.PerformClick()
            ' A failed lookup blanks the answer instead of leaving the previous index in place.
            Assert.AreEqual("", form.BoardIndex.Text)
            StringAssert.StartsWith("BCTFindBoardNo returned: Serial number does not represent a board in the system", form.Status.Text)
        End Using
    End Sub
End Class
