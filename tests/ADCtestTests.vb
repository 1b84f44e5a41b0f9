Imports NUnit.Framework

Public Class ADCtestTests
    <Test> Public Sub PortBReadsPortAAndNoHexWritesFF()
        Using form = Open(Of ADCtest.adctest)()
            ' An absent "returned" means opening the form logged no driver error, since driver
            ' errors appear in Status as "<call> returned: ...".
            StringAssert.DoesNotContain("returned", form.Status.Text)
            ' Each pair is the text typed for port A and what port B should then read: lowercase
            ' hex comes back in uppercase, and text that is not hex makes the port read FF.
            For Each pair In {({"3C", "3C"}), ({"a5", "A5"}), ({"xyz", "FF"})}
                form.PortAOut.Text = pair(0)
                form.LoopAtoB.PerformClick()
                Assert.AreEqual(pair(1), form.PortBIn.Text)
            Next
            form.Close()
        End Using
    End Sub

    <Test> Public Sub PortCLowerNibbleReadsTheUpperNibble()
        Using form = Open(Of ADCtest.adctest)()
            For Each value In {"7", "C"}
                form.PortCOut.Text = value
                form.SetPortC.PerformClick()
                Assert.AreEqual(value, form.PortCIn.Text)
            Next
            form.Close()
        End Using
    End Sub

    <Test> Public Sub TheChartShowsTheLevelSetWithTheSlider()
        Using form = Open(Of ADCtest.adctest)()
            form.VoltsOut.Value = 5
            ' Setting Value raises no ClickEvent, because the slider raises it only from the
            ' protected OnMouseUp, so the test calls that through reflection as a released click
            ' would.
            GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                Invoke(form.VoltsOut, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            form.GetData.PerformClick()
            ' 5 V out is code Int(204.75 * 15) = 3071, which the form charts as Int(3071 * 5 / 2048) = 7.
            For row As Short = 1 To 500
                form.AnalInData.Row = row
                Assert.AreEqual("7", form.AnalInData.Data)
            Next
            StringAssert.DoesNotContain("returned", form.Status.Text)
            form.Close()
        End Using
    End Sub

    <Test> Public Sub AutoCalibrateShowsTheMeansOfTheReferences()
        Using form = Open(Of ADCtest.adctest)()
            form.AutoCal.PerformClick()
            ' The means are hex text: zero may be off by up to two codes either way, and full
            ' scale only downward by up to two.
            Assert.That(Convert.ToInt32(form.MeanZero.Text, 16), NUnit.Framework.Is.InRange(&H7FE, &H802))
            Assert.That(Convert.ToInt32(form.MeanFSD.Text, 16), NUnit.Framework.Is.InRange(&HFFD, &HFFF))
            form.Close()
        End Using
    End Sub
End Class
