Imports NUnit.Framework

Public Class WDtestTests
    <Test> Public Sub EnableShowsTheSuppliesAndTemperatureWithinOneReadPeriod()
        Using form = Open(Of WDtest.wdtest)()
            StringAssert.DoesNotContain("returned", form.Status.Text)
            form.EnableWDT.PerformClick()
            Pump(3200)
            ' The four supply readings and the temperature must match this text exactly, including
            ' the temperature's leading space.
            Assert.AreEqual({"3.296", "5.0116", "12.032", "-12.032", " 22"},
                            {form.Cur3V.Text, form.Cur5V.Text, form.Cur12V.Text, form.CurNeg12V.Text, form.CurTemp.Text})
            StringAssert.DoesNotContain("returned", form.Status.Text)
            form.DisableWDT.PerformClick()
            form.Close()
        End Using
    End Sub

    <Test> Public Sub TheRefreshKeepsTheWatchdogFromFiringAndDisableStopsIt()
        ' Stderr is captured for the whole run, and the check at the end requires that no "fired"
        ' text appears in it.
        Dim stderr As String = StderrDuring(
            Sub()
                Using form = Open(Of WDtest.wdtest)()
                    form.RefreshRate.Text = "2"
                    form.EnableWDT.PerformClick()
                    ' Over 6.5 s with a 2 s watchdog, the form's refresh must keep it from firing.
                    Pump(6500)
                    form.RefreshRate.Text = "2.5" ' the watchdog takes whole seconds: 2
                    form.EnableWDT.PerformClick()
                    Pump(2600)
                    form.RefreshRate.Text = "1"
                    ' Enable is clicked again with 1 s and then disabled at once. The 2.5 s wait
                    ' that follows would outlast that timeout if Disable left the watchdog
                    ' running.
                    form.EnableWDT.PerformClick()
                    form.DisableWDT.PerformClick()
                    ' Disable also turns off the reset and read buttons.
                    Assert.IsFalse(form.ResetWDT.Enabled OrElse form.ReadWDT.Enabled)
                    Pump(2500)
                    form.Close()
                End Using
            End Sub)
        StringAssert.DoesNotContain("fired", stderr)
    End Sub

    ' The driver stand-in tells on the process's stderr (fd 2) when the watchdog fires.
    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    Private Declare Function OpenFile Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
    Private Declare Function CloseFile Lib "libc" Alias "close" (ByVal fd As Integer) As Integer

    Private Function StderrDuring(ByVal action As Action) As String
        ' GetTempFileName creates the file, so open needs no create flag and only truncates it.
        Dim path As String = IO.Path.GetTempFileName()
        ' A copy of fd 2 is kept so the real stderr can be put back afterwards.
        Dim saved As Integer = dup(2)
        Dim file As Integer = OpenFile(path, 1 Or 512, 0) ' O_WRONLY Or O_TRUNC
        dup2(file, 2)
        ' The extra descriptor is closed, and fd 2 keeps the file open.
        CloseFile(file)
        Try
            action()
        Finally
            ' This runs in Finally, so an action that throws still gives back the real stderr.
            dup2(saved, 2)
            CloseFile(saved)
        End Try
        ' The file is read after restoring, once fd 2 no longer points at it.
        Return IO.File.ReadAllText(path)
    End Function
End Class
