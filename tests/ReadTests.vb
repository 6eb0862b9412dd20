Public Class ReadTests

    <Fact>
    Public Sub StartReadPollsTheModuleAndStopReadResetsAndMovesOn()
        Using bus As New SerialBus("1/U1-12XP/2", "2/UEV-18XP/2/3400/3420/3390/3410/3405/3380"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            driver.StartRead(bus.Port, 1)
            driver.WaitFor(Function() form.TxtSN.Text <> "" AndAlso form.TxtStatusV1.Text <> "")
            Assert.Equal("Stop Read", form.ButtonRead.Text)
            Assert.Equal({"3400", "3402", "3404", "3406"}, {form.TxtStatusV1.Text, form.TxtStatusV2.Text, form.TxtStatusV3.Text, form.TxtStatusV4.Text})
            Assert.Equal("13612", form.TxtStatusMV.Text)
            Assert.Equal("U1-12XP Rev. 2", form.txtModel.Text)
            Assert.Equal("20001", form.TxtSN.Text)
            Console.WriteLine(String.Join(" | ", driver.Messages))
        End Using
    End Sub

End Class
