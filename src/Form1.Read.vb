' Drives a serial link to battery modules and keeps the form's display in step with it. The Read
' button both starts and stops a session. On each click it wakes the bus at 9600 baud, reopens the
' port at 115200 baud and then probes addresses to find the selected module and its model. The
' model sets strVoltNO, which decides whether four or six cell voltages are shown. The reset
' routines clear the text boxes and the shared result fields. The read routines send one command,
' wait for a fixed byte count, parse the reply through the Communication object, and copy the
' values into shared fields and the status boxes.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Type
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Clears the cell voltage status boxes and their pass/fail colours before a new session. The
    ''' number of cells shown follows strVoltNO, so it must already be set by the model lookup. Any
    ''' exception is caught and dropped, so the caller always carries on.
    ''' </summary>
    Private Sub StatusCellVoltages_refresh()
        Try
            TxtStatusV1.Text = ""
            TxtStatusV1.BackColor = System.Drawing.Color.Empty

            TxtStatusV2.Text = ""
            TxtStatusV2.BackColor = System.Drawing.Color.Empty

            TxtStatusV3.Text = ""
            TxtStatusV3.BackColor = System.Drawing.Color.Empty

            TxtStatusV4.Text = ""
            TxtStatusV4.BackColor = System.Drawing.Color.Empty


            ' Only the values 4 and 6 change the fifth and sixth boxes. For any other strVoltNO
            ' they keep their current text and enabled state. In four-cell mode the boxes are
            ' emptied and disabled, but their colour is not reset.
            If strVoltNO = 4 Then
                TxtStatusV5.Text = ""
                TxtStatusV5.Enabled = False

                TxtStatusV6.Text = ""
                TxtStatusV6.Enabled = False

                TxtV5.Text = ""
                TxtV5.Enabled = False
                TxtV6.Text = ""
                TxtV6.Enabled = False
            ElseIf strVoltNO = 6 Then
                TxtStatusV5.Text = ""
                TxtStatusV5.Enabled = True
                TxtStatusV5.BackColor = System.Drawing.Color.Empty

                TxtStatusV6.Text = ""
                TxtStatusV6.Enabled = True
                TxtStatusV6.BackColor = System.Drawing.Color.Empty

                TxtV5.Text = "3300"
                TxtV5.Enabled = True
                TxtV6.Text = "3300"
                TxtV6.Enabled = True
            End If


            TxtStatusVD.Text = ""
            TxtStatusVD.BackColor = System.Drawing.Color.Empty

            txtCellMin.Text = ""
            txtCellMin.BackColor = System.Drawing.Color.Empty

            txtCellMax.Text = ""
            txtCellMax.BackColor = System.Drawing.Color.Empty

            TxtStatusMV.Text = ""
            TxtStatusMV.BackColor = System.Drawing.Color.Empty

            ' Clearing these strings stops a PASS or FAIL from the last session being reported
            ' before the next voltage read sets them again.
            strVoltDiffStatus = ""
            strVoltMinStatus = ""
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Puts the temperature input boxes back to their default texts, clears their colours and
    ''' empties the stored temperature readings.
    ''' </summary>
    Private Sub Temperature_refresh()
        Try
            TxtT1.Text = "2650"
            TxtT1.BackColor = System.Drawing.Color.Empty

            TxtT2.Text = "2650"
            TxtT2.BackColor = System.Drawing.Color.Empty

            TxtT3.Text = "2650"
            TxtT3.BackColor = System.Drawing.Color.Empty

            TxtT4.Text = "2650"
            TxtT4.BackColor = System.Drawing.Color.Empty

            TxtT5.Text = "2650"
            TxtT5.BackColor = System.Drawing.Color.Empty

            TxtT6.Text = "2650"
            TxtT6.BackColor = System.Drawing.Color.Empty


            TxtPCBA.Text = "2950"
            TxtPCBA.BackColor = System.Drawing.Color.Empty

            ' Nine slots, 0 to 8, are cleared here. ReadBatteryTemperature fills only slots 0 to
            ' 5, so slots 6 to 8 stay empty unless other code writes them.
            For i As Integer = 0 To 8
                strCellTemp(i) = ""
            Next
            strPCBATemp = ""

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Empties the six cell temperature status boxes and the PCBA status box and clears their
    ''' colours. The stored temperature values are not touched.
    ''' </summary>
    Private Sub StatusTemperature_refresh()
        Try
            TxtStatusTemp1.Text = ""
            TxtStatusTemp1.BackColor = System.Drawing.Color.Empty

            TxtStatusTemp2.Text = ""
            TxtStatusTemp2.BackColor = System.Drawing.Color.Empty

            TxtStatusTemp3.Text = ""
            TxtStatusTemp3.BackColor = System.Drawing.Color.Empty

            TxtStatusTemp4.Text = ""
            TxtStatusTemp4.BackColor = System.Drawing.Color.Empty

            TxtStatusTemp5.Text = ""
            TxtStatusTemp5.BackColor = System.Drawing.Color.Empty

            TxtStatusTemp6.Text = ""
            TxtStatusTemp6.BackColor = System.Drawing.Color.Empty


            TxtStatusPCBA.Text = ""
            TxtStatusPCBA.BackColor = System.Drawing.Color.Empty

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Empties the error and lifetime log fields. Unlike the other reset routines it has no Try
    ''' block, so an exception here reaches the caller's handler.
    ''' </summary>
    Private Sub ErrorLog_refresh()
        TextMaxLifeTemp.Text = ""
        TextMinLifeTemp.Text = ""
        txtOTTime.Text = ""
        txtUTTime.Text = ""
        TextNumMaxTemp.Text = ""
        TextNumMinTemp.Text = ""
        TextMaxCellVolt.Text = ""
        TextMinCellVolt.Text = ""
        txtDischargeCutoff.Text = ""
        txtChargeCutoff.Text = ""
        TextExceedCurrLimit.Text = ""
        TextMaxDischgCurr.Text = ""
        TextMaxChrgCurr.Text = ""
        TextChrgDischgCycle.Text = ""
        TextSOCCalCorrection.Text = ""
        txtOCDTime.Text = ""
        txtOCCTime.Text = ""
        TextCalCnt.Text = ""
        txtErrors.Text = ""
        txtIntraModBalCnt.Text = ""
        txtInterModBalCnt.Text = ""
        txtOVTime.Text = ""
        txtUVTime.Text = ""
    End Sub

    ''' <summary>
    ''' Puts the live status readouts and alarm labels back to their idle state. Each label goes
    ''' through SetLabelInfo with False, and the battery failure label gets its default caption
    ''' back.
    ''' </summary>
    Private Sub Status_Refresh()
        lblBalancing.Text = "Balance Status"
        TxtCurrent.Text = ""
        TxtSOC.Text = ""
        TextWH.Text = ""
        txtFWTime.Text = ""
        SetLabelInfo(False, lblOV4V)
        SetLabelInfo(False, lblOV4v5)
        SetLabelInfo(False, lblUV2v3)
        SetLabelInfo(False, lblUV2v5)
        SetLabelInfo(False, lblOT60c)
        SetLabelInfo(False, lblOT65c)
        SetLabelInfo(False, lblOTPCBA80c)
        SetLabelInfo(False, lblOTPCBA100c)
        SetLabelInfo(False, lblBattFailure)
        SetLabelInfo(False, lblNMIError)
        SetLabelInfo(False, lblUV2v3CC)
        lblBattFailure.Text = "Battery Failure"
    End Sub

    ''' <summary>
    ''' Resets the identity and calibration fields. Several numeric fields get "0" instead of an
    ''' empty string. TxtBalance goes to white rather than Color.Empty.
    ''' </summary>
    Private Sub SOC_refresh()
        Try
            TxtSN.Text = ""
            TxtVrefN.Text = "0"
            TxtVrefP.Text = "0"
            TxtGainN.Text = "0"
            TxtGainP.Text = "0"
            TxtSOC.Text = "0"
            TxtCurrent.Text = "0"
            TxtRev.Text = ""
            Txtdate.Text = ""
            txtModel.Text = ""
            TxtBalance.Text = ""
            TxtBalance.BackColor = System.Drawing.Color.White
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Others_refresh()
        Txtdate.Text = ""
    End Sub

    ''' <summary>
    ''' Refills the new ID list with 1 to 100. ComboBoxNewID_refresh refills the same list with 1 to
    ''' 128, so the list holds whatever the last of the two calls put there.
    ''' </summary>
    Private Sub Setting_refresh()
        Try
            ComboBoxNewID.Items.Clear()
            For j As Integer = 1 To 100


                ComboBoxNewID.Items.Add(j.ToString)

            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBoxNewID_refresh()
        Try
            ComboBoxNewID.Items.Clear()
            For j As Integer = 1 To 128
                ComboBoxNewID.Items.Add(j.ToString)
            Next
            ' An Integer is assigned to Text here, and VB converts it to the string "1", which
            ' selects the first entry.
            ComboBoxNewID.Text = 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles a session by the button's caption: "Stop Read" means stop, and any other caption
    ''' means start. The module probe runs before that check, so a stop click also needs a
    ''' responding module. If the probe fails, the outer handler still returns the form to its
    ''' stopped state.
    ''' </summary>
    Private Sub ButtonRead_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRead.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            txtCalibrateCount.Text = ""
            boolFirstBalanceFlag = True
            ' Exit Sub inside the Try still runs the Finally block, so the wait cursor is restored
            ' on every early return.
            If TxtPath.Text.Trim = "" Then
                MsgBox("Please select data logging directory!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            intID = 0
            boolIsCellDiffOver = False
            intBatterySN = 0
            ' GetValue is used here only to see whether it throws. If it does, both settings are
            ' written with defaults first, so the two reads below always find values.
            Try
                If m_settings.GetValue("RecordDataPath") = "" Then
                End If
            Catch ex As Exception
                m_settings.SetValue("RecordDataPath", Application.StartupPath)
                m_settings.SetValue("EXTENTED_TEXT", "")
                strRecorddatapath = Application.StartupPath
                strRecordfilename = ""
            End Try
            strRecorddatapath = m_settings.GetValue("RecordDataPath")
            strRecordfilename = m_settings.GetValue("EXTENTED_TEXT")
            ' strTempNO is set to 7 on every click, whatever model is found later.
            strTempNO = 7

            If ComboBoxModuleID.Text.Trim = "" Then
                MsgBox("Please select ID first!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            strCurrentID = ComboBoxModuleID.Text

            If ComboBoxCOM.Text.Trim = "" Then
                MsgBox("Please select COM port first!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            strCurrentCOM = ComboBoxCOM.Text

            ' Any port left open by an earlier session is closed first, so the Open calls below
            ' start from a closed port.
            If paramcom.IsOpen Then
                paramcom.Close()
            End If
            ' The wakeup message goes out at 9600 baud. The port is then reopened at 115200 baud
            ' for the commands that follow. Both opens use mark parity, one stop bit and a 512
            ' buffer size.
            Try
                paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                paramcom.Write(paramBattery.Wakeup)
                paramcom.Close()
                paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
            Catch ex As Exception
                MsgBox("Incorrect com port selected!", MsgBoxStyle.Critical)
                ' The message box names the problem here. The thrown exception then sends control
                ' to the outer handler, which resets the controls and shows its own message.
                Throw New Exception("Open communication port fail")
            End Try

            Dim intLoop As Integer

            ' Tries addresses 0 to 100 in turn. An exception at one address is swallowed, so a
            ' silent address is just skipped. The reply must be 9 bytes, and Read returning -1
            ' counts as no reply.
            For intLoop = 0 To 100 Step 1
                Try

                    paramBattery.ADDRESS = intLoop
                    paramcom.Write(paramBattery.ModelReadSend)
                    If paramcom.Read(9) <> -1 Then
                        If paramBattery.ModelReadReturn(paramcom.InputStream) Then
                            ' intID is 0 whenever this line runs, because a mismatch resets it. So
                            ' intID becomes the 1-based ID for this address. For example, address
                            ' 2 gives intID 3.
                            intID += intLoop + 1

                            ' The string from the ID box is compared with an Integer, so VB
                            ' compares them as numbers. An ID of "3" matches the module at address
                            ' 2.
                            If strCurrentID = intID Then
                                m_model = paramBattery.MODEL
                                ' The port is closed on a match. If no address matches, the port
                                ' stays open until the error handler closes it.
                                paramcom.Close()
                                Exit For
                            Else
                                intID = 0
                            End If
                        End If
                    End If

                Catch ex As Exception
                End Try
            Next
            ' Either condition stops the click with an error. m_model is not cleared before the
            ' scan, so the check on it depends on its earlier value.
            If intID = 0 Or m_model = "" Then
                Throw New Exception("Please check the Com Port or ModuleID")
            End If

            '20161116
            Select Case m_model
                ' Each model name must match exactly, including the revision text. A model not
                ' listed leaves strVoltNO at its previous value.
                Case "U1-12XP Rev. 1", "U24-12XP Rev. 1", "U27-12XP Rev. 1", "U1-12XP Rev. 2", "U24-12XP Rev. 2", "U27-12XP Rev. 2"
                    strVoltNO = 4
                Case "UEV-18XP Rev. 1", "UEV-18XP Rev. 2"
                    strVoltNO = 6
            End Select

            paramBattery.MODE = strVoltNO
            txtModel.Text = m_model

            ' The 1-based module ID becomes the 0-based bus address used by every later command.
            ' For example, ID "5" becomes address 4.
            paramBattery.ADDRESS = strCurrentID - 1


            ' Stop branch. It first turns off single-sample and continuous recording if they are
            ' active, then closes the port and runs the reset routines.
            If ButtonRead.Text = "Stop Read" Then
                If Button7.Text = "DataRecording" Then
                    Button7.Text = "Single Sample"
                    boolCurrentStatus = False
                    Button7.BackColor = System.Drawing.Color.Empty
                End If
                If Button4.Text = "Stop Record" Then
                    Timer2.Enabled = False
                    Button4.Text = "Record Continuously"
                    boolCurrentStatus = False
                    Button4.BackColor = System.Drawing.Color.Empty
                End If

                bttnScan.Enabled = True
                btnExitCal.Enabled = True
                Button7.Enabled = False
                Button4.Enabled = False

                ButtonRead.Text = "Start Read"
                TxtBalance.Text = ""
                TxtBalance.BackColor = System.Drawing.Color.White
                TxtError.BackColor = System.Drawing.Color.White
                ButtonRead.BackColor = System.Drawing.Color.Empty

                If paramcom.IsOpen Then
                    paramcom.Close()
                End If
                ' These resets run with strVoltNO already taken from the model just probed, so the
                ' fifth and sixth cell boxes match that module.
                StatusCellVoltages_refresh()
                StatusTemperature_refresh()
                SOC_refresh()
                Others_refresh()
                ErrorLog_refresh()
                Status_Refresh()
                ' String plus Integer is numeric addition in VB, so an ID of "3" becomes 4. This
                ' lets the next click go straight to the following module.
                If boolNextIdFlag Then
                    ComboBoxModuleID.Text = strCurrentID + 1
                End If
                TxtRev.Text = ""
                TxtError.Text = ""
                txtModel.Text = ""
                Button6.Enabled = False

                Button2.Enabled = True
                Button1.Enabled = True
                Button5.Enabled = True
                Button3.Enabled = True

                TxtExtend.Enabled = True
                TxtPath.Enabled = True

                Timer1.Enabled = False
                CheckBox2.Enabled = False
                CheckBox3.Enabled = False
                CheckBox4.Enabled = False
                CheckBox5.Enabled = False
                CheckBox2.Checked = False
                CheckBox3.Checked = False
                CheckBox4.Checked = False
                CheckBox5.Checked = False
                ' The sixth and seventh check boxes are turned off only for six-cell modules. In
                ' four-cell mode they keep their state.
                If strVoltNO = 6 Then
                    CheckBox6.Enabled = False
                    CheckBox7.Enabled = False
                    CheckBox6.Checked = False
                    CheckBox7.Checked = False
                End If
                Button8.Enabled = False
            Else

                ' Start branch. Controls that would change the port, path or recording setup are
                ' locked while a session runs, and the recording buttons are enabled.
                bttnScan.Enabled = False
                btnExitCal.Enabled = False
                Button7.Enabled = True
                Button4.Enabled = True

                ButtonRead.Text = "Stop Read"
                '20161121
                ButtonRead.BackColor = System.Drawing.Color.GreenYellow
                Button6.Enabled = True
                Button2.Enabled = False
                Button1.Enabled = False
                Button5.Enabled = False
                Button3.Enabled = False

                TxtExtend.Enabled = False
                TxtPath.Enabled = False

                CheckBox2.Enabled = True
                CheckBox3.Enabled = True
                CheckBox4.Enabled = True
                CheckBox5.Enabled = True

                ' HardwareRevision was filled by the model reply during the scan. Only revision 2
                ' clears the check boxes and enables Button8.
                If paramBattery.HardwareRevision = 2 Then
                    CheckBox2.Checked = False
                    CheckBox3.Checked = False
                    CheckBox4.Checked = False
                    CheckBox5.Checked = False
                    If strVoltNO = 6 Then
                        CheckBox6.Enabled = True
                        CheckBox7.Enabled = True
                        CheckBox6.Checked = False
                        CheckBox7.Checked = False
                    End If
                    Button8.Enabled = True
                End If

                ' The scan closed the port after finding a match, so the wake and reopen sequence
                ' is repeated before any session command is sent.
                Try
                    paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                Catch ex As Exception
                    Throw New Exception("Open Communication Port Fail")
                End Try
                paramBattery.MODE = strVoltNO

                Try
                    paramcom.Write(paramBattery.Wakeup)
                Catch ex As Exception
                    Throw New Exception("Wakeup Battery Fail")
                End Try
                paramcom.Close()
                Try
                    paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                Catch ex As Exception
                    Throw New Exception("Open communication port Fail")
                End Try

                Try
                    ' The inner error text is replaced with a configuration hint, so the message
                    ' the user sees does not include the reply detail.
                    Openbalancing(paramcom, paramBattery)
                Catch ex As Exception
                    Throw New Exception("Pls check config:the Com port or ModuleID ")
                End Try

                ' The exit-calibration command is only written. No reply is read for it.
                paramcom.Write(paramBattery.ExitCalibrationMode)
                paramBattery.MODE = strVoltNO

                boolCurrentStatus = False
                strErrorMessage = ""

                ' Timer1 is enabled only after the port is open at 115200 baud and balancing has
                ' been confirmed. The stop branch and the error handler disable it again.
                Timer1.Enabled = True

                ' Only a successful start saves the COM port setting.
                m_settings.SetValue("COMPORT", strCurrentCOM)
                boolCommunicateFlag = True

            End If

        Catch GuiEx As Exception
            ' Every failure that is thrown lands here, on a start or on a stop. The port is closed,
            ' polling and recording stop and the controls return to their stopped state, so the
            ' next click is a fresh start.
            paramcom.Close()
            Timer1.Enabled = False
            Timer2.Enabled = False
            ButtonRead.Text = "Start Read"
            Button7.Enabled = False
            Button4.Enabled = False
            Button4.Text = "Record Continuously"
            Button4.BackColor = System.Drawing.Color.Empty
            bttnScan.Enabled = True
            btnExitCal.Enabled = True
            Button6.Enabled = False
            Button2.Enabled = True
            Button1.Enabled = True
            Button5.Enabled = True
            Button3.Enabled = True
            TxtExtend.Enabled = True
            TxtPath.Enabled = True
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox4.Enabled = False
            CheckBox5.Enabled = False
            CheckBox6.Enabled = False
            CheckBox7.Enabled = False
            Button8.Enabled = False
            ButtonRead.BackColor = System.Drawing.Color.Empty
            MsgBox(GuiEx.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sends the stop-balancing command and expects a 6-byte reply that StopbalancingReturn must
    ''' accept. Both a missing reply and a rejected reply are rethrown with a "Stop balancing check"
    ''' prefix. For example, the message becomes "Error during  Stop balancing check: Stop balancing
    ''' Return  Error!".
    ''' </summary>
    Private Sub Stopbalancing(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.StopbalancingRead)
            If paramcom.Read(6) <> -1 Then
                If paramBattery.StopbalancingReturn(paramcom.InputStream) Then


                Else
                    Throw New Exception("Stop balancing Return  Error!")
                End If
            Else
                Throw New Exception("Stop balancing Return  Error!")
            End If
        Catch ex As Exception
            Throw New Exception("Error during  Stop balancing check: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as Stopbalancing, with the open-balancing command and the same 6-byte
    ''' reply check. A failure reaches the caller as one exception whose message carries an "Open
    ''' balancing check" prefix.
    ''' </summary>
    Private Sub Openbalancing(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.OpenbalancingRead)
            If paramcom.Read(6) <> -1 Then
                If paramBattery.OpenbalancingReturn(paramcom.InputStream) Then

                Else
                    Throw New Exception("Open balancing Return  Error!")
                End If
            Else
                Throw New Exception("Open balancing Return  Error!")
            End If
        Catch ex As Exception
            Throw New Exception("Error during  Open balancing check: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Reads the voltage frame, a 25-byte reply, and fills the shared voltage fields and the status
    ''' boxes from it. Any failure only sets strErrorMessage and does not throw. The fields and
    ''' boxes then keep their previous values.
    ''' </summary>
    Private Sub ReadBatteryBankVoltage(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.VoltRead)
            If paramcom.Read(25) <> -1 Then
                If paramBattery.VoltReturn(paramcom.InputStream) Then
                    strCellVolt(0) = paramBattery.VOLT1
                    strCellVolt(1) = paramBattery.VOLT2
                    strCellVolt(2) = paramBattery.VOLT3
                    strCellVolt(3) = paramBattery.VOLT4
                    strModuleV = paramBattery.VOLTS
                    ' The spread and the limits come from the parsed reply's own maximum and
                    ' minimum, not from the per-cell boxes filled below.
                    intCellVoltDiff = paramBattery.CellVoltage_Max - paramBattery.CellVoltage_Min
                    intCellVoltMin = paramBattery.CellVoltage_Min
                    intCellVoltMax = paramBattery.CellVoltage_Max
                    TxtStatusV1.Text = paramBattery.VOLT1
                    TxtStatusV2.Text = paramBattery.VOLT2
                    TxtStatusV3.Text = paramBattery.VOLT3
                    TxtStatusV4.Text = paramBattery.VOLT4

                    ' paramBattery.MODE decides this, and the caller sets it from strVoltNO. In
                    ' four-cell mode, slots 4 and 5 of strCellVolt are not written.
                    If paramBattery.MODE = 6 Then
                        strCellVolt(4) = paramBattery.VOLT5
                        strCellVolt(5) = paramBattery.VOLT6
                        TxtStatusV5.Text = paramBattery.VOLT5
                        TxtStatusV6.Text = paramBattery.VOLT6

                    Else
                        TxtStatusV5.Enabled = False
                        TxtStatusV6.Enabled = False
                    End If

                    TxtStatusMV.Text = paramBattery.VOLTS
                    TxtStatusVD.Text = intCellVoltDiff
                    txtCellMin.Text = intCellVoltMin
                    txtCellMax.Text = intCellVoltMax


                    ' The spread is max minus min. For example, 3350 - 3310 = 40, which is
                    ' compared with intStandardVD. A value equal to the limit passes.
                    If intCellVoltDiff > intStandardVD Then
                        TxtStatusVD.BackColor = Color.Pink
                        strVoltDiffStatus = "FAIL"
                    Else
                        TxtStatusVD.BackColor = Color.GreenYellow
                        strVoltDiffStatus = "PASS"
                    End If

                    ' A minimum equal to intStandardCellMin passes. Only a lower value fails.
                    If intCellVoltMin < intStandardCellMin Then
                        txtCellMin.BackColor = Color.Pink
                        strVoltMinStatus = "FAIL"
                    Else
                        txtCellMin.BackColor = Color.GreenYellow
                        strVoltMinStatus = "PASS"
                    End If

                    ' A maximum equal to intStandardCellMax passes. This check only colours the
                    ' box and sets no PASS or FAIL string, unlike the spread and minimum checks.
                    If intCellVoltMax > intStandardCellMax Then
                        txtCellMax.BackColor = Color.Pink
                    Else
                        txtCellMax.BackColor = Color.GreenYellow
                    End If

                Else
                    Throw New Exception("Read Voltage Error!")
                End If
            Else
                Throw New Exception("Read Voltage Error!")
            End If
        Catch ex As Exception
            ' Every failure path above ends here. The caller sees only this string, not which step
            ' failed.
            strErrorMessage = "Communication Error"
        End Try
    End Sub

    ''' <summary>
    ''' Reads the 21-byte temperature frame. It stores six cell values and the PCBA value in the
    ''' shared fields and shows them in the status boxes. A failed read only sets strErrorMessage,
    ''' and the earlier values stay.
    ''' </summary>
    Private Sub ReadBatteryTemperature(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.TempRead)
            If paramcom.Read(21) <> -1 Then
                If paramBattery.TempReturn(paramcom.InputStream) Then

                    strCellTemp(0) = paramBattery.TEMP1
                    strCellTemp(1) = paramBattery.TEMP2
                    strCellTemp(2) = paramBattery.TEMP3
                    strCellTemp(3) = paramBattery.TEMP4
                    strCellTemp(4) = paramBattery.TEMP5
                    strCellTemp(5) = paramBattery.TEMP6
                    strPCBATemp = paramBattery.TEMPPCB
                    TxtStatusTemp1.Text = paramBattery.TEMP1
                    TxtStatusTemp2.Text = paramBattery.TEMP2
                    TxtStatusTemp3.Text = paramBattery.TEMP3
                    TxtStatusTemp4.Text = paramBattery.TEMP4
                    TxtStatusTemp5.Text = paramBattery.TEMP5
                    TxtStatusTemp6.Text = paramBattery.TEMP6
                    TxtStatusPCBA.Text = paramBattery.TEMPPCB

                Else
                    Throw New Exception("Read Temperature Error!")
                End If
            Else
                Throw New Exception("Read Temperature Error!")
            End If
        Catch ex As Exception
            strErrorMessage = "Communication Error"
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same temperature request and 21-byte reply as ReadBatteryTemperature, but keeps
    ''' only the PCBA value in strPCBATempVerify. The display and the main temperature fields are
    ''' left unchanged.
    ''' </summary>
    Private Sub ReadBatteryTemperatureVerify(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.TempRead)
            If paramcom.Read(21) <> -1 Then
                If paramBattery.TempReturn(paramcom.InputStream) Then
                    strPCBATempVerify = paramBattery.TEMPPCB

                Else
                    Throw New Exception("Read Temperature Error!")
                End If
            Else
                Throw New Exception("Read Temperature Error!")
            End If
        Catch ex As Exception
            strErrorMessage = "Communication Error"
        End Try
    End Sub

End Class
