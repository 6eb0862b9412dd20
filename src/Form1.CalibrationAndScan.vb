' Drives battery modules over a serial port from form events: continuous CSV logging on a timer,
' temperature calibration over a range of module IDs, a search for the first responding module, a
' cell-balance write, and a bus scan that fills BatterySysGrid and can take modules out of
' calibration mode. Each serial session runs in the same order: close any open port, open at 9600
' baud to send the wake-up frame, then reopen at 115200. For each module it sets
' paramBattery.ADDRESS, writes a request built by paramBattery, waits with Read for a fixed reply
' length, and parses the reply from InputStream. State shared across handlers includes paramcom,
' strCurrentCOM, strContinuousfilename, intID, m_model and strPCBATempVerify. Buttons that use the
' port are disabled while a scan runs and re-enabled when it ends.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Controls"

#End Region

#Region "Read Data"

    ''' <summary>
    ''' Each tick appends one record to the continuous CSV file. Its name is fixed on the first tick
    ''' after strContinuousfilename is cleared, and later ticks reuse it. Any failure stops the
    ''' timer, puts Button4's caption back to "RecordData" and shows the message once.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim fswriter As System.IO.StreamWriter = Nothing
        Try
            Dim strFileHead As String = ""
            ' An empty name starts a new recording file. The optional TxtExtend text becomes a
            ' prefix, so "A" gives "A_" followed by the yyyy-MM-dd_HH.mm.ss stamp and
            ' "(Continuously).CSV" inside strRecorddatapath.
            If strContinuousfilename = "" Then
                If TxtExtend.Text = "" Then
                    strContinuousfilename = System.IO.Path.Combine(strRecorddatapath, Format(Now, "yyyy-MM-dd_HH.mm.ss") + "(Continuously).CSV")
                Else
                    strContinuousfilename = System.IO.Path.Combine(strRecorddatapath, TxtExtend.Text + "_" + Format(Now, "yyyy-MM-dd_HH.mm.ss") + "(Continuously).CSV")
                End If
                ' The flag is raised each time a new file name is chosen.
                boolContinuousIsFirstRecord = True
            End If
            ' The header is written only when the file does not exist yet, so later ticks append
            ' rows under a single header.
            If System.IO.File.Exists(strContinuousfilename) = False Then
                Try
                    strFileHead = "Time,Model,SN,ID,CellTemp1(0.01C),CellTemp2(0.01C),CellTemp3(0.01C),CellTemp4(0.01C),CellTemp5(0.01C),CellTemp6(0.01C),PCBATemp(0.01C),Current(A)"
                    strFileHead = strFileHead + ",mVcell1,mVcell2,mVcell3,mVcell4,mVcell5,mVcell6,CellDiff(mV),CellDiff Test Limit(mV),CellDiff Status,VcellMin(mV),VcellMin Test Limit(mV),VcellMin Status,VcellMax(mv),ModuleVoltage(mV)"
                    ' The production configuration leaves out the VrefN, VrefP, GainN and GainP
                    ' columns, so the header's column count depends on this flag.
                    If boolProductionConfigurationFlag = True Then
                        strFileHead = strFileHead + ",SOC(%),FwRev Date,FwRev,Error Code,Balance Status"
                    Else
                        strFileHead = strFileHead + ",VrefN,VrefP,GainN,GainP,SOC(%),FwRev Date,FwRev,Error Code,Balance Status"
                    End If
                    ' True opens the file in append mode, and here it creates the file because the
                    ' file was just found missing.
                    fswriter = New System.IO.StreamWriter(strContinuousfilename, True)
                    fswriter.WriteLine(strFileHead)
                Catch ex As Exception
                    ' This rethrow carries the full exception text to the outer handler, which
                    ' stops the timer.
                    Throw New Exception(ex.ToString)
                Finally
                    ' The header writer is closed on every path before recorddata writes to the
                    ' same path.
                    If fswriter IsNot Nothing Then
                        fswriter.Close()
                    End If
                End Try
            End If
            recorddata(strContinuousfilename)
            boolCurrentStatus = False
        Catch ex As Exception
            Timer2.Enabled = False
            Me.Button4.Text = "RecordData"
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region "Temperature Calibration"

    ''' <summary>
    ''' Calibrates the board temperature of each module in the chosen ID range against a
    ''' whole-degree reference. Polling must be paused, and the entry fields are checked before any
    ''' frame is sent. Each module that answers a model read gets four frames (enter calibration,
    ''' reference value, calibrate, exit). The reading is then verified against a ±1 C band.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Polling stops here so that its traffic does not interleave with the calibration
            ' frames. It is switched back on only after the range finishes or the failure branch
            ' below runs.
            Timer1.Enabled = False

            If CheckBox1.Checked = False Then
                MsgBox("Please pause first!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            If TxtCalTemp.Text.Trim = "" Then
                MsgBox("Please enter Ref. Temp first!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim c As Char
            Dim strNumber As String
            strNumber = TxtCalTemp.Text

            Dim ix As Integer
            ' Only digit characters pass, so a sign, decimal point or space is rejected. "-5" and
            ' "25.5" both stop here.
            For ix = 0 To strNumber.Length - 1
                c = strNumber.Chars(ix)
                If Char.IsNumber(c) = False Then
                    MsgBox("Enter temperature in whole C only", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Next

            If cmbIDFrom.Text.Trim = "" Then
                MsgBox("Please select ID from first!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbIDTo.Text.Trim = "" Then
                MsgBox("Please select ID to first!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The combo texts are converted to numbers here. Text that is not numeric throws, and
            ' the outer handler shows the error.
            If Int(cmbIDFrom.Text) > Int(cmbIDTo.Text) Then
                MsgBox("ID From can't be greater than ID To!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' For digit-only text such as "25", both sides are 25 and the run continues. A
            ' mismatch returns without a message.
            If Int(Val(TxtCalTemp.Text)) <> CDbl(TxtCalTemp.Text.Trim) Then
                Exit Sub
            End If
            ' Cancel returns before any frame reaches a module.
            If MessageBox.Show("The module(s) MUST have been allowed to thermally stabilize prior to calibration.Failure to permit thermal stablilisation will result in incorrect temperature reading & system operation!", "Undo", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim address As Integer
            Dim bln As Boolean
            If Not TxtCalTemp.Text = Nothing Then
                bln = True
                ' The combo IDs are 1-based and the bus addresses are 0-based. IDs 3 to 5 give
                ' addresses 2, 3 and 4.
                For address = Int(cmbIDFrom.Text) - 1 To Int(cmbIDTo.Text) - 1
                    ' bln is cleared for each module. Only a module whose model read gets a reply
                    ' is calibrated, and a silent address is passed over without an error.
                    bln = False

                    Try
                        paramBattery.ADDRESS = address
                        paramcom.Write(paramBattery.ModelReadSend())
                        ' The model read expects a nine-byte reply, and any result other than -1
                        ' counts as an answer.
                        If paramcom.Read(9) <> -1 Then
                            bln = True
                        End If
                    Catch
                        ' A port error here ends the whole run through the outer handler instead
                        ' of moving on to the next address.
                        Throw
                    End Try

                    If bln = True Then
                        paramcom.Write(paramBattery.EnterCalibrationMode(address))
                        ' The reference goes out in 0.01 C units, so 25 is sent as 2500. This
                        ' matches the band check below.
                        paramcom.Write(paramBattery.SendTempData(Val(TxtCalTemp.Text) * 100, address))
                        paramcom.Write(paramBattery.CalibrateTemp(address))
                        paramcom.Write(paramBattery.ExitCalibrationMode(address))
                        ' This call fills strPCBATempVerify, which the band check that follows
                        ' reads.
                        ReadBatteryTemperatureVerify(paramcom, paramBattery)
                        ' The accepted band is the reference plus or minus 1 C, in 0.01 C units.
                        ' For a reference of 25 that is 2400 to 2600. Outside it, the four-frame
                        ' sequence is sent three more times and the reading is checked again; still
                        ' outside, the run stops and reports the failure.
                        If CDbl(strPCBATempVerify) > (Val(TxtCalTemp.Text) + 1) * 100 Or CDbl(strPCBATempVerify) < (Val(TxtCalTemp.Text) - 1) * 100 Then 'Calibration checks
                            Dim i As Integer
                            ' The four-frame sequence is repeated three times in a row before one
                            ' more verification read.
                            For i = 0 To 2
                                paramcom.Write(paramBattery.EnterCalibrationMode(address))
                                paramcom.Write(paramBattery.SendTempData(Val(TxtCalTemp.Text) * 100, address))
                                paramcom.Write(paramBattery.CalibrateTemp(address))
                                paramcom.Write(paramBattery.ExitCalibrationMode(address))
                            Next i
                            ReadBatteryTemperatureVerify(paramcom, paramBattery)
                            If CDbl(strPCBATempVerify) > (Val(TxtCalTemp.Text) + 1) * 100 Or CDbl(strPCBATempVerify) < (Val(TxtCalTemp.Text) - 1) * 100 Then
                                ' This throw stops the remaining addresses. The outer handler
                                ' shows the message and the cursor is restored, while the modules
                                ' already done keep their calibration.
                                Throw New Exception("Temperature calibration Failed!")
                            End If
                        End If
                        ' Shows the 1-based ID of the last module calibrated, and is refreshed at
                        ' once because the loop blocks the UI thread.
                        txtCalibrateCount.Text = (address + 1).ToString
                        txtCalibrateCount.Refresh()
                    End If
                Next
                ' Polling goes back to the module being read, not the last one calibrated.
                paramBattery.ADDRESS = strCurrentID - 1

                MsgBox("Temperature calibrated sucessful!", MsgBoxStyle.Information)

            Else
                MsgBox("Temperature calibration Failed!", MsgBoxStyle.Critical)
                Timer1.Enabled = True
                Exit Sub
            End If
            ' Polling resumes only after the whole range has completed.
            Timer1.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The cursor is reset on every exit from the Try, including the early returns and
            ' failures.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Calibration"

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    ''' <summary>
    ''' Walks addresses 0 to 240 and stops at the first module whose model reply parses. It reports
    ''' that module's model and 1-based ID and copies the ID into ComboBoxModuleID.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim address As Integer
        Try
            bttnScan.Enabled = False
            btnExitCal.Enabled = False
            intID = 0
            If ComboBoxCOM.Text.Trim = "" Then
                MsgBox("Please select COM port first!", MsgBoxStyle.Critical)
                btnExitCal.Enabled = True
                bttnScan.Enabled = True
                Exit Sub
            End If
            strCurrentCOM = ComboBoxCOM.Text
            If paramcom.IsOpen Then paramcom.Close()

            Try
                ' The wake-up frame goes out at 9600 baud, and the port is then reopened at 115200
                ' for the requests. Both opens use mark parity, 8 data bits, one stop bit and a
                ' 512-byte buffer.
                paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                paramcom.Write(paramBattery.Wakeup())
                paramcom.Close()
                paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
            Catch ex As Exception
                ' The message is shown here, and the throw goes to the outer handler, which only
                ' re-enables the buttons.
                MsgBox("Incorrect com port selected!", MsgBoxStyle.Critical)
                Throw New Exception("Open communication port fail")
            End Try


            For address = 0 To 240
                ' An error at one address is swallowed, so a bad reply does not end the search.
                Try
                    paramBattery.ADDRESS = address
                    paramcom.Write(paramBattery.ModelReadSend())
                    If paramcom.Read(9) <> -1 Then
                        If paramBattery.ModelReadReturn(paramcom.InputStream) = True Then
                            ' intID was reset to 0 above, so it ends up as the 1-based ID. For
                            ' example, address 4 gives 5.
                            intID = intID + address + 1
                            m_model = paramBattery.MODEL
                            ' Leaving the loop keeps address at the value where the module
                            ' answered.
                            Exit For
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next

            ' A For loop that runs to completion leaves its counter one past the limit, so 241
            ' means no address from 0 to 240 answered.
            If address = 241 Then
                MsgBox("No Battery Found")
            Else
                MsgBox("Battery is a " & m_model & " with an ID of " & intID)
                Me.ComboBoxModuleID.Text = intID
            End If

            btnExitCal.Enabled = True

            bttnScan.Enabled = True
        Catch ex As Exception
            btnExitCal.Enabled = True
            bttnScan.Enabled = True
        End Try
        ' The port is closed after both success and failure.
        paramcom.Close()
    End Sub

    ''' <summary>
    ''' Builds a six-bit balance mask from CheckBox2 to CheckBox7, which map to bits 0 to 5. Ticking
    ''' CheckBox2 and CheckBox4 gives 1 + 4 = 5. The mask is sent on paramcom without opening the
    ''' port here. The eight-byte reply is parsed, and its result is not checked.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim byteBalance As UInt16
        If CheckBox2.Checked = True Then byteBalance += 1
        If CheckBox3.Checked = True Then byteBalance += 2
        If CheckBox4.Checked = True Then byteBalance += 4
        If CheckBox5.Checked = True Then byteBalance += 8
        If CheckBox6.Checked = True Then byteBalance += 16
        If CheckBox7.Checked = True Then byteBalance += 32

        Try
            paramcom.Write(paramBattery.BatteryBalanceSend(byteBalance))
            If paramcom.Read(8) <> -1 Then
                paramBattery.BatteryBalanceReturn(paramcom.InputStream)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Battery System Scan"

    ''' <summary>
    ''' Scans addresses 0 to 100. Each responding module gets a grid row with ID, model, serial,
    ''' revision, firmware date and calibration-mode flag in columns 0 to 5. Rows in calibration
    ''' mode are marked red and counted. If any are found, the user is offered
    ''' system_exit_calibration_mode.
    ''' </summary>
    Private Sub bttnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnScan.Click
        Dim intIndex As Integer
        Dim address As Integer

        Dim num_modules As Integer

        ' The other port-using buttons are locked so they cannot open the port during the scan,
        ' and they are released at the end whatever the outcome.
        btnExitCal.Enabled = False
        Me.ButtonRead.Enabled = False
        Me.Button3.Enabled = False
        Me.Button5.Enabled = False

        num_modules = 0 'Reset the number of modules to 0
        txtNumCalMode.BackColor = Color.White
        txtNumCalMode.Text = ""

        ' The loop makes 101 steps across a range of 1 to 99. PerformStep stops at Maximum, so the
        ' bar is full before the last addresses are polled.
        ProgressBar1.Minimum = 1
        ProgressBar1.Maximum = 99
        ProgressBar1.Value = 1
        ProgressBar1.Step = 1

        If ComboBoxCOM.Text.Trim = "" Then
            MsgBox("Please select COM port first!", MsgBoxStyle.Critical)
            Me.ButtonRead.Enabled = True
            Me.Button3.Enabled = True
            Me.Button5.Enabled = True
            btnExitCal.Enabled = True
            Exit Sub
        End If

        strCurrentCOM = ComboBoxCOM.Text

        If paramcom.IsOpen Then paramcom.Close()

        Try
            Try
                paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                paramcom.Write(paramBattery.Wakeup())
                paramcom.Close()
                paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
            Catch ex As Exception
                MsgBox("Incorrect com port selected!", MsgBoxStyle.Critical)
                Throw New Exception("Open communication port fail")
            End Try
            Me.BatterySysGrid.Rows.Clear()
            ' intIndex holds the index of the last row added, so the module count is intIndex + 1
            ' and -1 means none.
            intIndex = -1
            For address = 0 To 100
                ProgressBar1.PerformStep()
                Try
                    paramBattery.ADDRESS = address
                    paramcom.Write(paramBattery.ModelReadSend())
                    If paramcom.Read(9) <> -1 Then
                        If paramBattery.ModelReadReturn(paramcom.InputStream) = True Then
                            intIndex = BatterySysGrid.Rows.Add()
                            BatterySysGrid.Item(0, intIndex).Value = (paramBattery.ADDRESS + 1)
                            BatterySysGrid.Item(1, intIndex).Value = paramBattery.MODEL
                        End If
                    End If

                    ' The serial, version and mode reads are sent whether or not the model read
                    ' matched, and they write into row intIndex. While intIndex is -1, the grid
                    ' indexer throws and the catch moves on to the next address.
                    paramcom.Write(paramBattery.SNSOCReadSend())
                    ' The serial/SOC reply is 23 bytes long and the version reply is 51 bytes
                    ' long.
                    If paramcom.Read(23) <> -1 Then
                        If paramBattery.SNSOCReadReturn(paramcom.InputStream) = True Then
                            BatterySysGrid.Item(2, intIndex).Value = paramBattery.SN
                        End If
                    End If

                    paramcom.Write(paramBattery.BatteryVersionRead())
                    If paramcom.Read(51) <> -1 Then
                        If paramBattery.BatteryVersionReturn(paramcom.InputStream) = True Then
                            BatterySysGrid.Item(3, intIndex).Value = paramBattery.Revision
                            BatterySysGrid.Item(4, intIndex).Value = paramBattery.FirmwareDate
                        End If
                    End If


                    paramcom.Write(paramBattery.CheckCalibrationMode())
                    If paramcom.Read(9) <> -1 Then
                        If paramBattery.ReadCalibrationMode(paramcom.InputStream) = True Then
                            BatterySysGrid.Item(5, intIndex).Value = paramBattery.Calibration_Mode.ToString
                            If paramBattery.Calibration_Mode = True Then

                                ' Red marks a module still in calibration mode, and num_modules
                                ' counts these modules for the prompt below.
                                BatterySysGrid.Rows(intIndex).DefaultCellStyle.BackColor = Color.Red 'Highlight cal mode module(s)
                                num_modules += 1
                            End If
                        End If
                    End If
                    ' The grid is redrawn at each address so that rows appear while the loop
                    ' blocks the UI thread.
                    BatterySysGrid.Refresh()

                Catch ex As Exception

                End Try
            Next

            ' The port is closed before the dialogs, and system_exit_calibration_mode reopens it
            ' itself.
            paramcom.Close()

            BatterySysGrid.AutoResizeColumns()

            txtNumCalMode.Text = num_modules.ToString
            If num_modules > 0 Then
                txtNumCalMode.BackColor = Color.Red
            End If

            If intIndex = -1 Then
                Me.txtNumMod.Text = "0"
                MessageBox.Show("System scan complete. Found no modules.")
            Else
                Me.txtNumMod.Text = (intIndex + 1).ToString
                ' intIndex 0 means exactly one row, which gets the singular wording.
                If intIndex = 0 Then
                    MessageBox.Show("System scan complete. Found " & txtNumMod.Text & " module.")
                Else
                    MessageBox.Show("System scan complete. Found " & txtNumMod.Text & " modules.")
                End If


            End If

            If num_modules > 0 Then
                If MessageBox.Show("Found Modules in Calibration Mode.  Do you want to exit the calibration mode of these modules?", "Calibration Mode Error", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                    system_exit_calibration_mode()
                End If
            End If

        Catch ex As Exception

        End Try

        ' The buttons are re-enabled here because the outer catch swallows every failure,
        ' including a failure to open the port.
        Me.ButtonRead.Enabled = True
        Me.Button3.Enabled = True
        Me.Button5.Enabled = True
        btnExitCal.Enabled = True
    End Sub

    ''' <summary>
    ''' Rescans addresses 0 to 100 like bttnScan, filling the same grid. For each module that
    ''' reports calibration mode, it sends one exit frame and checks the mode again. Green marks a
    ''' row where the exit was sent, and red marks a row still in calibration mode afterwards.
    ''' num_modules counts only modules confirmed out of calibration mode. The other buttons are
    ''' left alone, because callers lock and unlock them.
    ''' </summary>
    Private Sub system_exit_calibration_mode()
        Dim intIndex As Integer
        Dim num_modules As Integer = 0 'Default number of modules to 0
        ProgressBar1.Minimum = 1
        ProgressBar1.Maximum = 99
        ProgressBar1.Value = 1
        ProgressBar1.Step = 1
        txtNumCalMode.BackColor = Color.White
        txtNumCalMode.Text = ""

        ' This returns before the port is touched, and the caller re-enables its buttons
        ' afterwards.
        If ComboBoxCOM.Text.Trim = "" Then
            MsgBox("Please select COM port first!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        strCurrentCOM = ComboBoxCOM.Text

        If paramcom.IsOpen Then paramcom.Close()

        Dim address As Integer
        Try
            Try
                paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                paramcom.Write(paramBattery.Wakeup())
                paramcom.Close()
                paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
            Catch ex As Exception
                MsgBox("Incorrect com port selected!", MsgBoxStyle.Critical)
                Throw New Exception("Open communication port fail")
            End Try

            Me.BatterySysGrid.Rows.Clear()
            intIndex = -1
            For address = 0 To 100
                ProgressBar1.PerformStep()
                Try
                    paramBattery.ADDRESS = address
                    paramcom.Write(paramBattery.ModelReadSend())
                    If paramcom.Read(9) <> -1 Then
                        If paramBattery.ModelReadReturn(paramcom.InputStream) = True Then
                            intIndex = BatterySysGrid.Rows.Add()
                            BatterySysGrid.Item(0, intIndex).Value = (paramBattery.ADDRESS + 1)
                            BatterySysGrid.Item(1, intIndex).Value = paramBattery.MODEL
                        End If
                    End If

                    paramcom.Write(paramBattery.SNSOCReadSend())
                    If paramcom.Read(23) <> -1 Then
                        If paramBattery.SNSOCReadReturn(paramcom.InputStream) = True Then
                            BatterySysGrid.Item(2, intIndex).Value = paramBattery.SN
                        End If
                    End If

                    paramcom.Write(paramBattery.BatteryVersionRead())
                    If paramcom.Read(51) <> -1 Then
                        If paramBattery.BatteryVersionReturn(paramcom.InputStream) = True Then
                            BatterySysGrid.Item(3, intIndex).Value = paramBattery.Revision
                            BatterySysGrid.Item(4, intIndex).Value = paramBattery.FirmwareDate
                        End If
                    End If

                    'Read cal mode, if yes, try to exit it once then read again.
                    paramcom.Write(paramBattery.CheckCalibrationMode())
                    If paramcom.Read(9) <> -1 Then
                        If paramBattery.ReadCalibrationMode(paramcom.InputStream) = True Then
                            If paramBattery.Calibration_Mode = True Then
                                ' The 50 ms pauses space the exit frame away from the mode read
                                ' before it and the recheck after it.
                                Threading.Thread.Sleep(50)
                                ' Unlike the temperature calibration, this exit frame is built
                                ' without an address argument.
                                paramcom.Write(paramBattery.ExitCalibrationMode())
                                BatterySysGrid.Rows(intIndex).DefaultCellStyle.BackColor = Color.Green 'Give indication that exit cal mode sent
                                Threading.Thread.Sleep(50)
                                paramcom.Write(paramBattery.CheckCalibrationMode())
                                If paramcom.Read(9) <> -1 Then
                                    If paramBattery.ReadCalibrationMode(paramcom.InputStream) = True Then
                                        ' Column 5 is written only for modules that were in
                                        ' calibration mode and answered the recheck, so the other
                                        ' rows leave it blank.
                                        BatterySysGrid.Item(5, intIndex).Value = paramBattery.Calibration_Mode.ToString
                                        If paramBattery.Calibration_Mode = True Then
                                            BatterySysGrid.Rows(intIndex).DefaultCellStyle.BackColor = Color.Red 'Highlight cal mode module(s)
                                        Else
                                            ' Only exits confirmed by the recheck are counted.
                                            num_modules += 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    BatterySysGrid.Refresh()

                Catch ex As Exception

                End Try
            Next
            paramcom.Close()

            BatterySysGrid.AutoResizeColumns()

            'Show the correct number of modules
            If intIndex = -1 Then
                Me.txtNumMod.Text = "0"
            Else
                Me.txtNumMod.Text = (intIndex + 1).ToString
            End If

            ' The message appears only when at least one exit was confirmed. The count box below
            ' turns green even when the count is 0.
            If num_modules > 0 Then
                If num_modules = 1 Then
                    MessageBox.Show("1 Module Calibration Mode Exited")
                Else
                    MessageBox.Show(num_modules.ToString & " Modules Calibration Mode Exited")
                End If
            End If
            txtNumCalMode.Text = num_modules.ToString
            txtNumCalMode.BackColor = Color.Green
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Locks the other port-using buttons around system_exit_calibration_mode and releases them
    ''' afterwards, since that routine leaves button state to its caller.
    ''' </summary>
    Private Sub btnExitCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitCal.Click
        bttnScan.Enabled = False
        Me.ButtonRead.Enabled = False
        Me.Button3.Enabled = False
        Me.Button5.Enabled = False

        system_exit_calibration_mode()

        Me.ButtonRead.Enabled = True
        Me.Button3.Enabled = True
        Me.Button5.Enabled = True
        bttnScan.Enabled = True
    End Sub

#End Region

End Class
