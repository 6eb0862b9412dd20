Public Class ReadTests

    Private Shared ReadOnly FaultColor As Color = Color.FromArgb(166, 45, 56)

    <Fact>
    Public Sub StartReadPollsTheModuleAndStopReadResetsAndMovesOn()
        Using bus As New SerialBus("1/U1-12XP/2"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            driver.StartRead(bus.Port, 1)
            driver.WaitFor(Function() form.TxtBalance.Text <> "" AndAlso form.TextResetCnt.Text <> "")
            Assert.Equal("Stop Read", form.ButtonRead.Text)
            Assert.Equal({"3400", "3402", "3404", "3406"}, {form.TxtStatusV1.Text, form.TxtStatusV2.Text, form.TxtStatusV3.Text, form.TxtStatusV4.Text})
            Assert.Equal({"13612", "6", "3400", "3406"}, {form.TxtStatusMV.Text, form.TxtStatusVD.Text, form.txtCellMin.Text, form.txtCellMax.Text})
            Assert.Equal({Color.GreenYellow, Color.GreenYellow, Color.GreenYellow}, {form.TxtStatusVD.BackColor, form.txtCellMin.BackColor, form.txtCellMax.BackColor})
            Assert.Equal({"2510", "2560", "2950"}, {form.TxtStatusTemp1.Text, form.TxtStatusTemp6.Text, form.TxtStatusPCBA.Text})
            Assert.Equal({"1.5", "87.5", "1234"}, {form.TxtCurrent.Text, form.TxtSOC.Text, form.TextWH.Text})
            Assert.Equal({"U1-12XP Rev. 2", "20001", "2.12", "2016-11-16", "10:20:30"}, {form.txtModel.Text, form.TxtSN.Text, form.TxtRev.Text, form.Txtdate.Text, form.txtFWTime.Text})
            Assert.Equal("Enabled", form.TxtBalance.Text)
            Assert.Equal("Balance Inactive", form.lblBalancing.Text)
            Assert.Equal(Color.YellowGreen, form.lblOV4V.BackColor)
            Assert.Equal("No Error!", form.TxtError.Text)
            Assert.Equal({"2", "1", "45.5", "30.2", "7", "12", "3"}, {form.TextNumMaxTemp.Text, form.TextNumMinTemp.Text, form.TextMaxDischgCurr.Text, form.TextMaxChrgCurr.Text, form.txtErrors.Text, form.txtIntraModBalCnt.Text, form.txtInterModBalCnt.Text})
            Assert.Equal({"12", "30", "9"}, {form.txtOCCTime.Text, form.txtOTTime.Text, form.TextResetCnt.Text})
            Assert.Equal({"42", "3", "4510", "3650", "1"}, {form.TextChrgDischgCycle.Text, form.TextCalCnt.Text, form.TextMaxLifeTemp.Text, form.TextMaxCellVolt.Text, form.TextMemFaultCnt.Text})

            driver.Click(form.ButtonRead)
            Assert.Equal("Start Read", form.ButtonRead.Text)
            Assert.Equal({"", "", "", ""}, {form.TxtStatusV1.Text, form.TxtSN.Text, form.txtModel.Text, form.TxtRev.Text})
            Assert.Equal("2", form.ComboBoxModuleID.Text)
            Assert.Empty(driver.Messages.Skip(1))
        End Using
    End Sub

    <Fact>
    Public Sub FailingRevisionOneModuleShowsFailuresAndNA()
        Using bus As New SerialBus("1/UEV-18XP/1/3300/3420/3390/3410/3405/4100"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            driver.StartRead(bus.Port, 1)
            driver.WaitFor(Function() form.TxtBalance.Text <> "" AndAlso form.TextWH.Text <> "")
            Assert.Equal({"3405", "4100"}, {form.TxtStatusV5.Text, form.TxtStatusV6.Text})
            Assert.Equal({"800", "3300", "4100"}, {form.TxtStatusVD.Text, form.txtCellMin.Text, form.txtCellMax.Text})
            Assert.Equal({Color.Pink, Color.Pink, Color.Pink}, {form.TxtStatusVD.BackColor, form.txtCellMin.BackColor, form.txtCellMax.BackColor})
            Assert.Equal(FaultColor, form.lblOV4V.BackColor)
            Assert.Equal(Color.YellowGreen, form.lblOV4v5.BackColor)
            Assert.Equal({"NA", "NA", "NA", "NA"}, {form.TextWH.Text, form.TextNumMaxTemp.Text, form.txtOCCTime.Text, form.txtInterModBalCnt.Text})
            Assert.Equal("UEV-18XP Rev. 1", form.txtModel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartReadRefusesMissingPathModuleAndPort()
        Using bus As New SerialBus("1/U1-12XP/2"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            form.ComboBoxCOM.Text = bus.Port
            form.TxtPath.Text = ""
            driver.Click(form.ButtonRead)
            Assert.Equal({"Please select data logging directory!"}, driver.Messages)

            driver.StartRead(bus.Port, 4)
            Assert.Equal("Please check the Com Port or ModuleID", driver.Messages.Last())
            driver.StartRead(bus.Port & "-missing", 1)
            Assert.Equal("Incorrect com port selected!", driver.Messages(driver.Messages.Count - 2))
            Assert.Equal("Start Read", form.ButtonRead.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StopReadWhenTheModuleIsGoneStillStopsPollingAndFreesTheControls()
        Using driver As New FormDriver("ProductionConfigurationOption", "False")
            Dim form As Form1 = driver.Form
            Dim bus As New SerialBus("1/U1-12XP/2")
            driver.StartRead(bus.Port, 1)
            driver.WaitFor(Function() form.TxtSN.Text = "20001")
            form.CheckBox1.Checked = True
            bus.Dispose()
            driver.Click(form.ButtonRead)
            Assert.Equal({"Incorrect com port selected!", "Open communication port fail"}, driver.Messages.Skip(1))
            Assert.Equal("Start Read", form.ButtonRead.Text)
            Assert.False(form.Timer1.Enabled)
            Assert.Equal({True, True, False, False}, {form.bttnScan.Enabled, form.Button5.Enabled, form.CheckBox2.Enabled, form.Button4.Enabled})
        End Using
    End Sub

    <Fact>
    Public Sub AnotherModuleIdWhileReadingMovesThePollingAndAnotherPortIsRefused()
        Using bus As New SerialBus("1/U1-12XP/2", "2/UEV-18XP/2"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            driver.StartRead(bus.Port, 1)
            driver.WaitFor(Function() form.TxtSN.Text = "20001")

            form.ComboBoxCOM.Items.Add("/dev/ttyOTHER")
            form.ComboBoxCOM.SelectedItem = "/dev/ttyOTHER"
            Assert.Equal("PLEASE STOP READ FIRST!", driver.Messages.Last())
            Assert.Equal(bus.Port, form.ComboBoxCOM.Text)

            form.ComboBoxModuleID.Text = "2"
            driver.WaitFor(Function() form.TxtSN.Text = "20002" AndAlso form.TxtStatusV6.Text <> "")
            Assert.Equal("UEV-18XP Rev. 2", form.txtModel.Text)

            form.ComboBoxModuleID.Text = "5"
            driver.WaitFor(Function() form.ButtonRead.Text = "Start Read")
            Assert.Equal("Lost Communication!", driver.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub RS232ReadWaitsForTheWholeReplyOrGivesMinusOne()
        Using bus As New SerialBus("1/U1-12XP/2")
            Dim port As New RS232()
            Dim protocol As New Communication With {.ADDRESS = 0}
            port.Open(bus.Port, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
            port.Write(protocol.Wakeup())
            port.Write(protocol.ModelReadSend())
            Assert.Equal(9, port.Read(9))
            Assert.Equal(New Byte() {0, &H10, 1, 2, 0, 0, 0, 0, &H13}, port.InputStream)

            protocol.ADDRESS = 1
            port.Write(protocol.ModelReadSend())
            Dim watch As Stopwatch = Stopwatch.StartNew()
            Assert.Equal(-1, port.Read(9))
            Assert.InRange(watch.ElapsedMilliseconds, 90, 1000)

            ' A reply that an earlier exchange left unread is dropped by the next Write.
            protocol.ADDRESS = 0
            port.Write(protocol.ModelReadSend())
            Threading.Thread.Sleep(200)
            protocol.ADDRESS = 1
            port.Write(protocol.ModelReadSend())
            Assert.Equal(-1, port.Read(9))
            port.Close()
            port.Close()
            Call New RS232().Close()
        End Using
    End Sub

End Class
