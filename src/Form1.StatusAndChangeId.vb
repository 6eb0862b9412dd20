' Reads a battery module's state over a serial link and shows it on the form, and changes or finds
' a module's ID. Every read method uses the same exchange: it writes a request built by the shared
' Communication object, checks Read for a reply (-1 means none), and has Communication parse
' InputStream into its properties, which are then copied to controls. ReadRev2Data chains several
' of these reads and decides from HardwareRevision which fields get values and which get "NA". The
' two button handlers first send a wake-up at 9600 baud, then reopen the same port at 115200
' before addressing a module, so that order must be kept. ADDRESS on the shared Communication
' object picks the target module, and each handler sets it before each request.
Imports System.Threading
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows live measurements and per-cell balancing flags; the values come from paramBattery
    ''' after SNSOCReadReturn has parsed the reply.
    ''' </summary>
    Private Sub ReadBatterySoc(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.SNSOCReadSend())
            ' Read is given a per-command count (23 for this request), and -1 is treated as no
            ' reply; a missing reply and a failed parse raise the same message.
            If paramcom.Read(23) <> -1 Then

                If paramBattery.SNSOCReadReturn(paramcom.InputStream) Then
                    TxtVrefN.Text = paramBattery.VrefN
                    TxtVrefP.Text = paramBattery.VrefP
                    TxtGainN.Text = paramBattery.GainN
                    TxtGainP.Text = paramBattery.GainP
                    ' The SOC is rounded to two decimals for display, e.g. 57.456 shows as 57.46.
                    TxtSOC.Text = Math.Round(paramBattery.SOC, 2)
                    TxtCurrent.Text = paramBattery.CURRENT
                    txtModel.Text = paramBattery.MODEL
                    intBatterySN = paramBattery.SN
                    ' The serial number is padded to five digits, e.g. 42 shows as 00042.
                    TxtSN.Text = intBatterySN.ToString("00000")
                    ' A cell whose balancing flag is set is tinted powder blue and a clear flag
                    ' gives white, so each refresh overwrites the previous colour.
                    If paramBattery.Bal_Cell_1 = True Then
                        TxtStatusV1.BackColor = Color.PowderBlue
                    Else
                        TxtStatusV1.BackColor = Color.White
                    End If
                    If paramBattery.Bal_Cell_2 = True Then
                        TxtStatusV2.BackColor = Color.PowderBlue
                    Else
                        TxtStatusV2.BackColor = Color.White
                    End If
                    If paramBattery.Bal_Cell_3 = True Then
                        TxtStatusV3.BackColor = Color.PowderBlue
                    Else
                        TxtStatusV3.BackColor = Color.White
                    End If
                    If paramBattery.Bal_Cell_4 = True Then
                        TxtStatusV4.BackColor = Color.PowderBlue
                    Else
                        TxtStatusV4.BackColor = Color.White
                    End If
                    ' Cells 5 and 6 are coloured only when MODE is 6; in any other mode their
                    ' boxes are set to Color.Empty instead of white, so they do not look like idle
                    ' cells.
                    If paramBattery.MODE = 6 Then
                        If paramBattery.Bal_Cell_5 = True Then
                            TxtStatusV5.BackColor = Color.PowderBlue
                        Else
                            TxtStatusV5.BackColor = Color.White
                        End If
                        If paramBattery.Bal_Cell_6 = True Then
                            TxtStatusV6.BackColor = Color.PowderBlue
                        Else
                            TxtStatusV6.BackColor = Color.White
                        End If
                    Else
                        TxtStatusV6.BackColor = Color.Empty
                        TxtStatusV5.BackColor = Color.Empty
                    End If
                Else
                    Throw New Exception("Read SOC Error!")
                End If
            Else
                Throw New Exception("Read SOC Error!")
            End If
        Catch ex As Exception
            ' The exception is raised again as a plain Exception holding only the message, so
            ' callers see the text but not the original type.
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only a missing reply is raised as an error; a false result from BalanceReadReturn is shown
    ''' as "Disabled" on a red background.
    ''' </summary>
    Private Sub ReadBatteryBalanceStatus(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.BalanceReadSend())
            If paramcom.Read(9) <> -1 Then

                If paramBattery.BalanceReadReturn(paramcom.InputStream) Then
                    TxtBalance.Text = "Enabled"
                    TxtBalance.BackColor = Color.GreenYellow
                Else
                    TxtBalance.Text = "Disabled"
                    TxtBalance.BackColor = Color.Red
                End If
            Else
                Throw New Exception("Read SOC Error!")
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Does the same exchange as ReadBatterySoc but updates no controls; the parsed values stay on
    ''' paramBattery for the caller to use.
    ''' </summary>
    Private Sub ReadBatterySocRefresh(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.SNSOCReadSend())
            If paramcom.Read(23) <> -1 Then

                If paramBattery.SNSOCReadReturn(paramcom.InputStream) Then
                Else
                    Throw New Exception("Read SOC Error!")
                End If
            Else
                Throw New Exception("Read SOC Error!")
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the firmware date, time and revision boxes from the version reply; a missing reply and
    ''' a failed parse raise the same message.
    ''' </summary>
    Private Sub ReadBatteryVersion(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.BatteryVersionRead())
            If paramcom.Read(51) <> -1 Then

                If paramBattery.BatteryVersionReturn(paramcom.InputStream) Then
                    Txtdate.Text = paramBattery.FirmwareDate
                    txtFWTime.Text = paramBattery.FirmwareTime
                    TxtRev.Text = paramBattery.Revision
                Else
                    Throw New Exception("Read Battery Version  Error!")
                End If
            Else
                Throw New Exception("Read Battery Version  Error!")
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

    Private Sub ReadWattHour(ByVal paramcom As RS232, ByVal parambattery As Communication)
        Try
            paramcom.Write(parambattery.BatteryWHRead())
            ' No else branch: when Read gives -1 nothing is raised and TextWH keeps its previous
            ' text; only a failed parse throws.
            If paramcom.Read(11) <> -1 Then

                If parambattery.BatteryWHReturn(paramcom.InputStream) = True Then
                    TextWH.Text = parambattery.WattHour
                Else
                    Throw New Exception("Read Watt Hour Error")
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows one fault flag as label colours; a set flag also copies the label's text into
    ''' TxtError.
    ''' </summary>
    Private Sub SetLabelInfo(ByVal fault_status As Boolean, ByVal label As System.Windows.Forms.Label)

        If fault_status = True Then
            label.BackColor = Color.FromArgb(166, 45, 56)
            label.ForeColor = Color.White
            ' TxtError is written only for set flags and never cleared here, so after several
            ' calls it holds the text of the last faulted label in call order, or whatever it held
            ' before if none were set.
            TxtError.Text = label.Text
        Else
            label.BackColor = Color.YellowGreen
            label.ForeColor = Color.Black
        End If
        Return
    End Sub

    ''' <summary>
    ''' Writes the status request and, on a parsed reply, passes each fault flag to SetLabelInfo;
    ''' with no reply nothing is raised and the labels keep their old colours.
    ''' </summary>
    Private Sub ReadStatusByte(ByVal paramcom As RS232, ByVal parambattery As Communication)

        Try
            paramcom.Write(parambattery.BatteryStatusRead())
            If paramcom.Read(9) <> -1 Then

                If parambattery.BatteryStatusReturn(paramcom.InputStream) = True Then
                    SetLabelInfo(parambattery.fault_OV4v0, lblOV4V)
                    SetLabelInfo(parambattery.fault_OV4v5, lblOV4v5)
                    SetLabelInfo(parambattery.fault_UV2v3, lblUV2v3)
                    SetLabelInfo(parambattery.fault_UV2v5, lblUV2v5)
                    SetLabelInfo(parambattery.fault_OTcell60c, lblOT60c)
                    SetLabelInfo(parambattery.fault_OTcell65c, lblOT65c)
                    SetLabelInfo(parambattery.fault_OTpcba80c, lblOTPCBA80c)
                    SetLabelInfo(parambattery.fault_OTpcba100c, lblOTPCBA100c)
                    SetLabelInfo(parambattery.fault_NMIFailure, lblNMIError)
                    ' The weak-cell-bank flag is shown on the label named for the second
                    ' undervoltage threshold.
                    SetLabelInfo(parambattery.fault_WeakCellBank, lblUV2v3CC)
                Else
                    Throw New Exception("Read Battery Status Error")
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the extended data panel; the order of reads matters because ReadStatusByte can raise,
    ''' and that skips everything after it.
    ''' </summary>
    Private Sub ReadRev2Data(ByVal paramcom As RS232, ByVal parambattery As Communication)

        Try
            ' ReadMaximums and ReadCalCycleCount catch their own errors, so a silent module here
            ' does not stop ReadStatusByte from running.
            ReadMaximums(paramcom, parambattery)
            ReadCalCycleCount(paramcom, parambattery)
            ReadStatusByte(paramcom, parambattery)

            ' HardwareRevision is read from paramBattery after the three requests above; only
            ' revision 2 gets the watt-hour, event-log and balancing data.
            If parambattery.HardwareRevision = 2 Then

                ReadWattHour(paramcom, parambattery)
                ReadEventLog(paramcom, parambattery)
                ReadEventLog2(paramcom, parambattery)

                ' The balancing flag on paramBattery is shown here without a request of its own,
                ' so it holds whatever an earlier parse left there.
                If parambattery.Balancing = True Then
                    lblBalancing.Text = "Balance Active"
                    lblBalancing.BackColor = Color.Yellow
                Else
                    lblBalancing.Text = "Balance Inactive"
                    lblBalancing.BackColor = Color.YellowGreen
                End If

                ' The label text is set before SetLabelInfo, so a set failure flag copies "Battery
                ' Failure" into TxtError.
                lblBattFailure.Text = "Battery Failure"
                SetLabelInfo(parambattery.fault_BatteryFailure, lblBattFailure)

            Else
                ' For other revisions every field that only revision 2 provides is set to "NA", so
                ' stale values from an earlier module do not remain.
                TextNumMaxTemp.Text = "NA"
                TextNumMinTemp.Text = "NA"
                TextMaxDischgCurr.Text = "NA"
                TextMaxChrgCurr.Text = "NA"
                TextSOCCalCorrection.Text = "NA"
                TextExceedCurrLimit.Text = "NA"
                TextWH.Text = "NA"

                txtOTTime.Text = "NA"
                txtUTTime.Text = "NA"
                txtOVTime.Text = "NA"
                txtUVTime.Text = "NA"
                txtOCDTime.Text = "NA"
                txtOCCTime.Text = "NA"

                txtErrors.Text = "NA"
                txtIntraModBalCnt.Text = "NA"
                txtInterModBalCnt.Text = "NA"
                txtDischargeCutoff.Text = "NA"
                txtChargeCutoff.Text = "NA"

                ' The label is blanked and given the no-fault colours; passing False leaves
                ' TxtError untouched.
                lblBattFailure.Text = ""
                SetLabelInfo(False, lblBattFailure)

            End If

        Catch ex As Exception
            ' Errors raised by any read above end here: they are reduced to a fixed message in
            ' strErrorMessage and are not passed on, so the caller's loop keeps running.
            strErrorMessage = "Communication Error"
        End Try

    End Sub
    ''' <summary>
    ''' Shows the charge/discharge cycle count and hardware calibration count; any error, including
    ''' no reply, is caught here and the boxes keep their old text.
    ''' </summary>
    Private Sub ReadCalCycleCount(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.BatteryCycleRead)
            If paramcom.Read(11) <> -1 Then

                If paramBattery.BatteryCycleReturn(paramcom.InputStream) = True Then
                    TextChrgDischgCycle.Text = paramBattery.NumChargeDischargeCycle
                    TextCalCnt.Text = paramBattery.NumHardwareCalibration
                Else
                    Throw New Exception("Read Num Cycle Error!")
                End If
            Else
                Throw New Exception("Read Num Cycle Error!")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows lifetime temperature and cell-voltage extremes and two fault counters; like
    ''' ReadCalCycleCount it catches its own errors, so a bad reply leaves the boxes unchanged.
    ''' </summary>
    Private Sub ReadMaximums(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.BatteryMaximumRead)
            If paramcom.Read(21) <> -1 Then

                If paramBattery.BatteryMaximumReturn(paramcom.InputStream) = True Then
                    TextMaxLifeTemp.Text = paramBattery.MaxBattLifeTemperature
                    TextMinLifeTemp.Text = paramBattery.MinBattLifeTemperature
                    TextMaxCellVolt.Text = paramBattery.MaximumCellVolt
                    TextMinCellVolt.Text = paramBattery.MinimumCellVolt
                    TextOSCFaultCnt.Text = paramBattery.FaultOscillatorCount.ToString()
                    TextMemFaultCnt.Text = paramBattery.FaultMemAccessCount.ToString()
                Else
                    Throw New Exception("Read Maximums Error!")
                End If
            Else
                Throw New Exception("Read Maximums Error!")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the revision-2 event-log fields from one reply; ReadRev2Data calls it only when
    ''' HardwareRevision is 2, and any error goes up to that caller.
    ''' </summary>
    Private Sub ReadEventLog(ByVal paramcom As RS232, ByVal paramBattery As Communication)
        Try
            paramcom.Write(paramBattery.EventLogRead())
            If paramcom.Read(30) <> -1 Then

                If paramBattery.EventLogReturn(paramcom.InputStream) = True Then
                    TextNumMaxTemp.Text = paramBattery.HTLimit
                    TextNumMinTemp.Text = paramBattery.LTLimit
                    TextMaxDischgCurr.Text = paramBattery.MaxDschrgCurrent
                    TextMaxChrgCurr.Text = paramBattery.MaxChrgCurrent
                    TextSOCCalCorrection.Text = paramBattery.CalibrationCorrection
                    TextExceedCurrLimit.Text = paramBattery.ExceedHighOutput

                    txtDischargeCutoff.Text = paramBattery.DischargeCutoff
                    txtChargeCutoff.Text = paramBattery.ChargeCutoff

                    txtErrors.Text = paramBattery.CommunicationErrors

                    txtIntraModBalCnt.Text = paramBattery.IntraModuleBalanceCount
                    txtInterModBalCnt.Text = paramBattery.InterModuleBalanceCount

                Else
                    Throw New Exception("Read Event Log Error!")
                End If
            Else
                Throw New Exception("Read Event Log Error!")
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the second event-log reply, which holds the per-fault time values and the reset count;
    ''' unlike ReadEventLog, TextResetCnt is never set to "NA" in ReadRev2Data's other branch.
    ''' </summary>
    Private Sub ReadEventLog2(ByVal paramcom As RS232, ByVal paramBattery As Communication)

        Try
            paramcom.Write(paramBattery.EventLog2Read())
            If paramcom.Read(43) <> -1 Then
                If paramBattery.EventLog2Return(paramcom.InputStream) = True Then
                    txtUVTime.Text = paramBattery.Fault_UV_S.ToString
                    txtOVTime.Text = paramBattery.Fault_OV_S.ToString
                    txtOCCTime.Text = paramBattery.Fault_OCC_S.ToString
                    txtOCDTime.Text = paramBattery.Fault_OCD_S.ToString
                    txtUTTime.Text = paramBattery.Fault_UT_S.ToString
                    txtOTTime.Text = paramBattery.Fault_OT_S.ToString
                    TextResetCnt.Text = paramBattery.ResetCount.ToString

                Else
                    Throw New Exception("Read Event Log 2 Error")
                End If
            Else
                Throw New Exception("Read Event Log 2 Error")
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Renames a module in several steps: confirm, wake and reopen the port, check that the old ID
    ''' answers and the new ID does not, read the model to pick MODE, wake again, then run the
    ''' calibration-mode set-ID sequence.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            If ComboBoxCOM.Text.Trim() = "" Then
                MsgBox("Please select com port first!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            strCurrentCOM = ComboBoxCOM.Text
            ' Nothing is sent before the user confirms; choosing No leaves the port as it was.
            If MessageBox.Show("Do you want to change Module ID " + ComboBoxModuleID.Text + ", to ID " + ComboBoxNewID.Text, "Undo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' The port is closed first so Open can reopen it at the wake-up baud rate; the wake-up
            ' is sent at 9600 and all later traffic at 115200.
            If paramcom.IsOpen Then paramcom.Close()
            Try
                paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                paramcom.Write(paramBattery.Wakeup())
                paramcom.Close()
                paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
            Catch ex As Exception
                Throw New Exception("Open communication port fail")
            End Try
            ' The change is blocked when the current ID does not answer (Read gives -1), and when
            ' the new ID does.
            Try
                ' IDs on screen start at 1 and ADDRESS starts at 0, e.g. ID "3" gives ADDRESS 2;
                ' text that is not a number makes the subtraction throw, and the catch below
                ' reports the module as missing.
                paramBattery.ADDRESS = ComboBoxModuleID.Text - 1
                paramcom.Write(paramBattery.ModelReadSend())
                If paramcom.Read(9) = -1 Then
                    Throw New Exception("No reply")
                End If
            Catch ex As Exception
                paramcom.Close()
                MsgBox("Module ID " + ComboBoxModuleID.Text + " does not exist!", MsgBoxStyle.Critical)
                Exit Sub
            End Try
            Try
                ' Any error while probing the new ID, including a new ID that is not a number, is
                ' swallowed here, so only a real reply stops the change.
                paramBattery.ADDRESS = ComboBoxNewID.Text - 1
                paramcom.Write(paramBattery.ModelReadSend())
                If paramcom.Read(9) <> -1 Then
                    paramcom.Close()
                    MsgBox("Module ID " + ComboBoxNewID.Text + " already exists,ID NOT CHANGED!", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
            Try
                ' The old address is probed again to read the model; if this fails, m_model keeps
                ' its previous value.
                paramBattery.ADDRESS = ComboBoxModuleID.Text - 1
                paramcom.Write(paramBattery.ModelReadSend())


                If paramcom.Read(9) <> -1 Then

                    If paramBattery.ModelReadReturn(paramcom.InputStream) = True Then
                        m_model = paramBattery.MODEL
                    End If
                End If

            Catch ex As Exception

            End Try
            ' The model text picks the cell count used as MODE: 4 for the first group of model
            ' strings and 6 for the second; any other model leaves strVoltNO as it was.
            Select Case m_model
                Case "U1-12XP Rev. 1", "U24-12XP Rev. 1", "U27-12XP Rev. 1", "U1-12XP Rev. 2", "U24-12XP Rev. 2", "U27-12XP Rev. 2"
                    strVoltNO = 4
                Case "UEV-18XP Rev. 1", "UEV-18XP Rev. 2"
                    strVoltNO = 6
            End Select

            ' A second wake-up is sent with MODE set from the model, again at 9600 before moving
            ' to 115200.
            If paramcom.IsOpen Then paramcom.Close()
            Try
                paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                paramBattery.MODE = strVoltNO
                paramcom.Write(paramBattery.Wakeup())
                paramcom.Close()
                paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
            Catch ex As Exception
                MsgBox("Com port already in use!", MsgBoxStyle.Critical)
                Throw New Exception("Open communication port fail")

            End Try
            ' In VB a string compared with Nothing is treated as empty text, so an empty new-ID
            ' box takes the else branch.
            If ComboBoxNewID.Text <> Nothing Then
                ' The 50 ms pauses keep the enter-calibration, set-ID and exit-calibration writes
                ' apart. The module must answer the set-ID command from its new ID, or the change
                ' is reported as failed. ADDRESS is moved to the new ID before the exit write, so
                ' that write and later reads target the renamed module.
                paramcom.Write(paramBattery.EnterCalibrationMode)
                Thread.Sleep(50)
                paramcom.Write(paramBattery.SetID(ComboBoxNewID.Text))
                Thread.Sleep(50)
                ' A missing reply and a failed VerifySetID both throw, so the outer catch closes
                ' the port and reports the ID as unchanged; ComboBoxModuleID is then not updated.
                If paramcom.Read(9) = -1 OrElse Not paramBattery.VerifySetID(paramcom.InputStream) Then
                    Throw New Exception("Set ID not confirmed")
                End If
                ComboBoxModuleID.Text = ComboBoxNewID.Text
                ' Val gives 0 for text with no leading number, so this line never throws; the new
                ' ID was already checked as numeric during the probe above.
                paramBattery.ADDRESS = Val(ComboBoxNewID.Text) - 1
                Thread.Sleep(50)
                paramcom.Write(paramBattery.ExitCalibrationMode)
                MsgBox("ID sucessfully changed", MsgBoxStyle.Information)
                paramcom.Close()
            Else
                MsgBox("ID NOT changed", MsgBoxStyle.Critical)
                paramcom.Close()

            End If


        Catch ex As Exception
            paramcom.Close()
            MsgBox("ID NOT changed", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Looks for a module by polling addresses 0 to 200 with the SOC request and puts the first one
    ''' that answers into ComboBoxNewID as its on-screen ID.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If ButtonRead.Text = "Stop Read" Then
                MsgBox("Please stop read first!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If ButtonRead.Text = "Stop Read" Then
                MsgBox("Please stop read first!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If ComboBoxCOM.Text.Trim() = "" Then
                MsgBox("Please select com port first!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            strCurrentCOM = ComboBoxCOM.Text
            ' MODE is set to 4 for the wake-up because no model is known before scanning.
            strVoltNO = 4
            ' The box is cleared so the text appended inside the loop is exactly the found ID.
            ComboBoxNewID.Text = ""
            If paramcom.IsOpen Then paramcom.Close()
            Try
                paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                paramBattery.MODE = strVoltNO
                paramcom.Write(paramBattery.Wakeup())
                paramcom.Close()
                paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
            Catch ex As Exception
                MsgBox("Com port already in use!", MsgBoxStyle.Critical)
                ' After this message the error goes to the outer catch, which closes the port and
                ' shows a second message.
                Throw New Exception("Open communication port fail")

            End Try

            ' Each address is tried in turn; errors on one address are ignored so the scan goes
            ' on.
            For j = 0 To 200
                Try
                    paramBattery.ADDRESS = j
                    paramcom.Write(paramBattery.SNSOCReadSend())
                    If paramcom.Read(23) <> -1 Then
                        ' The found address is shown plus one, e.g. a reply at address 4 puts "5"
                        ' in the box, and the scan stops at the first reply.
                        ComboBoxNewID.Text = ComboBoxNewID.Text & (j + 1).ToString
                        paramcom.Close()
                        MsgBox("Read  ID Succeed", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try
            Next
            ' Reached only when none of the 201 addresses answered.
            MsgBox("Can't Read ID number", MsgBoxStyle.Critical)
            paramcom.Close()
        Catch ex As Exception
            paramcom.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
