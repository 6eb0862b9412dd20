' Drives Form1 against SerialBus, a simulated module bus whose port the form opens through
' ComboBoxCOM, and checks the messages the form shows and the grid and text boxes it fills.
' FormDriver clicks buttons, records each message in Messages and can start the form's reading
' loop; OnMessage sees the form at the moment a message appears. Answering then probes the bus on
' its own RS232, so each result is confirmed by the modules themselves and not only by what the
' form reports. As the asserts tie them, each module spec reads ID/model/revision, with a trailing
' cal for a module in calibration mode.
Imports System.Reflection

Public Class BusTests

    ''' <summary>The IDs among ids whose module answers a model request on port.</summary>
    Private Shared Function Answering(ByVal port As String, ByVal ParamArray ids As Integer()) As Integer()
        Dim serial As New RS232()
        Dim protocol As New Communication()
        serial.Open(port, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
        ' The wake-up frame goes first because the modules ignore every other frame until the bus
        ' has seen it; it is broadcast and gets no reply.
        serial.Write(protocol.Wakeup())
        Dim found As New List(Of Integer)
        For Each id As Integer In ids
            ' ADDRESS is 0-based, so ID 1 goes out as address 0.
            protocol.ADDRESS = id - 1
            serial.Write(protocol.ModelReadSend())
            ' Only the arrival of the 9-byte model reply is checked, not its content. An absent ID
            ' costs the 100 ms read timeout, and Write drops leftover input so that a late reply
            ' can't count for the next ID.
            If serial.Read(9) <> -1 Then found.Add(id)
        Next
        serial.Close()
        Return found.ToArray()
    End Function

    Private Shared Function GridRows(ByVal form As Form1) As String()
        ' The new-row placeholder is skipped, and Convert.ToString turns an empty cell into "". A
        ' module with no value in a column therefore ends its row with a bare comma.
        Return form.BatterySysGrid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value)))).ToArray()
    End Function

    <Fact>
    Public Sub LocateBatteryFindsTheFirstModuleOrNone()
        ' ID 5 is listed before ID 3, yet the expected answer is 3, so the lookup must report the
        ' lowest answering ID and not the order of the specs.
        Using bus As New SerialBus("5/UEV-18XP/2", "3/U24-12XP/1"), driver As New FormDriver()
            driver.Form.ComboBoxCOM.Text = bus.Port
            driver.Click(driver.Form.Button3)
            Assert.Equal({"Battery is a U24-12XP Rev. 1 with an ID of 3"}, driver.Messages)
            Assert.Equal("3", driver.Form.ComboBoxModuleID.Text)
        End Using
        ' With no modules, every request times out and only the not-found message remains.
        Using bus As New SerialBus(), driver As New FormDriver()
            driver.Form.ComboBoxCOM.Text = bus.Port
            driver.Click(driver.Form.Button3)
            Assert.Equal({"No Battery Found"}, driver.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeIdMovesTheModuleUnlessTheNewIdAnswers()
        Using bus As New SerialBus("1/U1-12XP/2", "2/UEV-18XP/2"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            form.ComboBoxCOM.Text = bus.Port
            form.ComboBoxModuleID.Text = "1"
            form.ComboBoxNewID.Text = "4"
            driver.Click(form.Button5)
            Assert.Equal({"Do you want to change Module ID 1, to ID 4", "ID sucessfully changed"}, driver.Messages)
            ' ID 1 no longer answers and ID 4 does, so the module was moved and not copied.
            Assert.Equal({2, 4}, Answering(bus.Port, 1, 2, 4))

            form.ComboBoxNewID.Text = "2"
            driver.Click(form.Button5)
            Assert.Equal("Module ID 2 already exists,ID NOT CHANGED!", driver.Messages.Last())
            ' The refused change leaves the bus exactly as it was.
            Assert.Equal({2, 4}, Answering(bus.Port, 1, 2, 4))

            form.ComboBoxModuleID.Text = "7"
            form.ComboBoxNewID.Text = "5"
            driver.Click(form.Button5)
            Assert.Equal("Module ID 7 does not exist!", driver.Messages.Last())
            ' IDs 5 and 7 are probed as well, to show that a failed change from a missing ID
            ' creates no module.
            Assert.Equal({2, 4}, Answering(bus.Port, 2, 4, 5, 7))
        End Using
    End Sub

    <Fact>
    Public Sub ScanListsTheModulesAndTakesThoseInCalibrationModeOutOfIt()
        Using bus As New SerialBus("1/U1-12XP/2", "3/U24-12XP/1/cal"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            form.ComboBoxCOM.Text = bus.Port
            Dim offered As Object() = Nothing
            driver.OnMessage = Sub(text)
                                   If text.StartsWith("Found Modules in Calibration Mode") Then
                                       ' The grid, the second row's colour and both counts are
                                       ' captured while the prompt is open, before the exit
                                       ' rewrites them. Row 1 is module 3, the module in
                                       ' calibration mode.
                                       offered = {GridRows(form), form.BatterySysGrid.Rows(1).DefaultCellStyle.BackColor, form.txtNumMod.Text, form.txtNumCalMode.Text, form.txtNumCalMode.BackColor}
                                   End If
                               End Sub
            driver.Click(form.bttnScan)
            Assert.Equal({"System scan complete. Found 2 modules.", "Found Modules in Calibration Mode.  Do you want to exit the calibration mode of these modules?", "1 Module Calibration Mode Exited"}, driver.Messages)
            Assert.Equal(New Object() {
                New String() {"1,U1-12XP Rev. 2,20001,2.12,2016-11-16,False", "3,U24-12XP Rev. 1,20003,1.12,2016-11-16,True"},
                Color.Red, "2", "1", Color.Red}, offered)

            ' A second scan shows that module 3 really left calibration mode: its last field turns
            ' False and the count drops to 0.
            driver.Click(form.bttnScan)
            Assert.Equal("System scan complete. Found 2 modules.", driver.Messages.Last())
            Assert.Equal({"1,U1-12XP Rev. 2,20001,2.12,2016-11-16,False", "3,U24-12XP Rev. 1,20003,1.12,2016-11-16,False"}, GridRows(form))
            Assert.Equal("0", form.txtNumCalMode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitCalCountsTheModulesItTakesOutOfCalibrationMode()
        Using bus As New SerialBus("1/U1-12XP/2/cal", "2/UEV-18XP/2/cal", "3/U24-12XP/1"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            form.ComboBoxCOM.Text = bus.Port
            driver.Click(form.btnExitCal)
            Assert.Equal({"2 Modules Calibration Mode Exited"}, driver.Messages)
            Assert.Equal({"3", "2"}, {form.txtNumMod.Text, form.txtNumCalMode.Text})
            ' The exit is checked by reading the mode again: False for the two that were in it.
            Assert.Equal({"1,U1-12XP Rev. 2,20001,2.12,2016-11-16,False", "2,UEV-18XP Rev. 2,20002,2.12,2016-11-16,False", "3,U24-12XP Rev. 1,20003,1.12,2016-11-16,"}, GridRows(form))
        End Using
    End Sub

    <Fact>
    Public Sub TemperatureCalibrationChecksItsInputAndCalibratesTheRange()
        ' With ProductionConfigurationOption set to False, the calibration tab is shown, as the
        ' first assert checks. PCB temperatures are in 0.01 C, so 2950 is 29.5 C and 2500 is the
        ' 25 C reference.
        Using bus As New SerialBus("1/U1-12XP/2", "2/UEV-18XP/2", "3/U24-12XP/2"), driver As New FormDriver("ProductionConfigurationOption", "False")
            Dim form As Form1 = driver.Form
            Assert.True(form.TabBattControl.TabPages.Contains(form.TabCal))
            driver.StartRead(bus.Port, 1)
            driver.WaitFor(Function() form.TxtStatusPCBA.Text = "2950" AndAlso form.TxtSN.Text = "20001")

            driver.Click(form.Button6)
            Assert.Equal("Please pause first!", driver.Messages.Last())
            form.CheckBox1.Checked = True
            ' An empty entry gets its own message. Text that isn't a number and a negative number
            ' both get the whole-C message.
            For Each reference As String In {"", "2x", "-5"}
                form.TxtCalTemp.Text = reference
                driver.Click(form.Button6)
                Assert.Equal(If(reference = "", "Please enter Ref. Temp first!", "Enter temperature in whole C only"), driver.Messages.Last())
            Next
            form.TxtCalTemp.Text = "25"
            form.cmbIDFrom.Text = "2"
            form.cmbIDTo.Text = "1"
            driver.Click(form.Button6)
            Assert.Equal("ID From can't be greater than ID To!", driver.Messages.Last())

            ' 60 C is too far from the sensor's 29.5 C: the module refuses, and the check says so.
            form.TxtCalTemp.Text = "60"
            form.cmbIDFrom.Text = "1"
            form.cmbIDTo.Text = "1"
            driver.Click(form.Button6)
            Assert.Equal("Temperature calibration Failed!", driver.Messages.Last())

            form.TxtCalTemp.Text = "25"
            form.cmbIDFrom.Text = "1"
            form.cmbIDTo.Text = "2"
            driver.Click(form.Button6)
            Assert.Equal("Temperature calibrated sucessful!", driver.Messages.Last())
            Assert.Equal("2", form.txtCalibrateCount.Text)

            form.CheckBox1.Checked = False
            ' Once the pause ends, the read loop resumes. Modules 1 and 2, inside the calibrated
            ' range, now read 2500, while module 3, outside it, keeps 2950.
            driver.WaitFor(Function() form.TextCalCnt.Text = "4" AndAlso form.TxtStatusPCBA.Text <> "")
            Assert.Equal({"2500", "20001"}, {form.TxtStatusPCBA.Text, form.TxtSN.Text})
            form.ComboBoxModuleID.Text = "2"
            driver.WaitFor(Function() form.TxtSN.Text = "20002" AndAlso form.TxtStatusPCBA.Text <> "")
            Assert.Equal("2500", form.TxtStatusPCBA.Text)
            form.ComboBoxModuleID.Text = "3"
            driver.WaitFor(Function() form.TxtSN.Text = "20003" AndAlso form.TxtStatusPCBA.Text <> "")
            Assert.Equal("2950", form.TxtStatusPCBA.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BalancingByCellStaysOutOfTheWindowButItsCommandIsAnswered()
        Using bus As New SerialBus("1/UEV-18XP/2"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            Assert.False(form.TabBattControl.TabPages.Contains(form.TabPage1))
            driver.StartRead(bus.Port, 1)
            driver.WaitFor(Function() form.TxtSN.Text = "20001")
            Assert.True(form.Button8.Enabled)
            form.CheckBox2.Checked = True
            form.CheckBox7.Checked = True
            ' OnClick is invoked by reflection because Button8's tab page isn't in the tab
            ' control. PerformClick raises Click only on a button that can be selected, and a
            ' hidden one can't.
            GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Button8, {EventArgs.Empty})
            driver.WaitFor(Function() form.lblBalancing.Text = "Balance Active" AndAlso form.TxtStatusV1.BackColor = Color.PowderBlue)
            ' Checkboxes 2 and 7 are expected to select cells 1 and 6, so V1 and V6 turn
            ' PowderBlue while V2, which is not selected, stays White.
            Assert.Equal({Color.PowderBlue, Color.White, Color.PowderBlue}, {form.TxtStatusV1.BackColor, form.TxtStatusV2.BackColor, form.TxtStatusV6.BackColor})
        End Using
    End Sub

End Class
