' Polls a serial-connected battery module on a timer and appends its displayed readings to CSV
' files. While boolCommunicateFlag is True, Timer1_Tick_1 runs the full serial read sequence and
' updates the form; CheckBox1 and a single sample clear the flag to pause it. Button7_Click names
' the CSV file once, writes the header on first use, and calls recorddata to turn the current text
' boxes into one row. Button4_Click checks an interval and toggles Timer2.
' ComboBoxModuleID_SelectedIndexChanged wakes and reopens the port, picks 4 or 6 cells from the
' model, and re-enables recording. Button captions double as state flags that other handlers test.
Imports System.IO.StreamWriter
Imports System.IO

Imports System.Threading
Imports System.ComponentModel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes one sample. An empty TxtBalance is taken to mean no data has been read yet.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            If TxtBalance.Text.Trim = "" Then
                MsgBox("Please allow time to read module data!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' Button4's caption is the only record that continuous recording is on. Confirming
            ' stops Timer2 and restores the caption before the single sample runs; answering No
            ' cancels the sample.
            If Button4.Text = "Stop Record" Then

                If MessageBox.Show("Stop continuous data recording?", "Undo", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

                    Exit Sub
                Else
                    Timer2.Enabled = False
                    Button4.Text = "Record Continuously"
                    Button4.BackColor = System.Drawing.Color.Empty

                End If


            End If

            ' With the flag cleared, Timer1_Tick_1 only calls ReadBatterySocRefresh, so the full
            ' read sequence is held off while the row is built.
            boolCommunicateFlag = False

            ' "DataRecording" marks a sample in progress. The lost-communication path in
            ' Timer1_Tick_1 checks this caption and resets it.
            If Button7.Text = "Single Sample" Then

                Button7.Text = "DataRecording"
                Button7.BackColor = Color.GreenYellow
                Dim sw As StreamWriter = Nothing
                Dim strline As String = ""

                ' The name is built once and reused for every later sample until Button1_Click
                ' clears strfilename, for example PackA_yyyy-MM-dd_HH.mm.ss.CSV when TxtExtend
                ' holds PackA. boolOnceIsFirstRecord is set only here, so each new file gets
                ' exactly one header.
                If strfilename = "" Then

                    If TxtExtend.Text = "" Then
                        strfilename = Path.Combine(strRecorddatapath, Format(Now(), "yyyy-MM-dd_HH.mm.ss") & ".CSV")
                    Else
                        strfilename = Path.Combine(strRecorddatapath, TxtExtend.Text & "_" & Format(Now(), "yyyy-MM-dd_HH.mm.ss") & ".CSV")

                    End If

                    boolOnceIsFirstRecord = True

                End If

                If Directory.Exists(strfilename) Then


                Else
                    Try
                        If boolOnceIsFirstRecord Then

                            ' Column order must match recorddata. A 4-cell row leaves mVcell5 and
                            ' mVcell6 empty. The production layout drops VrefN, VrefP, GainN and
                            ' GainP, giving 31 columns instead of 35.
                            strline = "Time,Model,SN,ID,CellTemp1(0.01C),CellTemp2(0.01C),CellTemp3(0.01C),CellTemp4(0.01C),CellTemp5(0.01C),CellTemp6(0.01C),PCBATemp(0.01C),Current(A)"
                            strline = strline & ",mVcell1,mVcell2,mVcell3,mVcell4,mVcell5,mVcell6,CellDiff(mV),CellDiff Test Limit(mV),CellDiff Status,VcellMin(mV),VcellMin Test Limit(mV),VcellMin Status,VcellMax(mv),ModuleVoltage(mV)"
                            If boolProductionConfigurationFlag Then

                                strline = strline & ",SOC(%),FwRev Date,FwRev,Error Code,Balance Status"

                            Else
                                strline = strline & ",VrefN,VrefP,GainN,GainP,SOC(%),FwRev Date,FwRev,Error Code,Balance Status"
                            End If

                            ' The file is opened in append mode. boolOnceIsFirstRecord is cleared
                            ' only after WriteLine succeeds, so a failed header write is tried
                            ' again on the next sample, and Finally closes the writer either way.
                            sw = New StreamWriter(strfilename, True)
                            'Write a line of text.

                            sw.WriteLine(strline)

                            boolOnceIsFirstRecord = False


                        End If


                    Catch ex As Exception

                        ' The wrapped text reaches the outer Catch, which restores Button7 and
                        ' shows the message.
                        Throw New Exception(ex.ToString)
                    Finally

                        If Not sw Is Nothing Then sw.Close()
                    End Try


                End If
                ' The row is appended to the same file as the header. Any exception skips the
                ' limit checks and the ID advance.
                recorddata(strfilename)
                boolCurrentStatus = False
                MsgBox("Record created for module ID " & ComboBoxModuleID.Text, MsgBoxStyle.Information)
                ' Polling resumes before the limit messages appear, unless CheckBox1 is checked.
                boolCommunicateFlag = Not CheckBox1.Checked
                Try


                    ' Strict comparisons: a diff of 35 against a limit of 30 fails, while a diff
                    ' equal to the limit passes. The same holds for the minimum check. The row is
                    ' already written whatever the result, and errors here are swallowed.
                    If intCellVoltDiff > intStandardVD Then
                        MsgBox("Failed Cell Diff voltage", MsgBoxStyle.Critical)


                    End If


                    If intCellVoltMin < intStandardCellMin Then
                        MsgBox("Failed Min cell block voltage", MsgBoxStyle.Critical)

                    End If
                Catch ex As Exception
                End Try


                Button7.BackColor = System.Drawing.Color.Empty
                Button7.Text = "Single Sample"
                ' Moves to the next module ID, for example from strCurrentID "3" to 4.
                If boolNextIdFlag Then
                    ComboBoxModuleID.Text = strCurrentID + 1
                End If


            End If

        Catch ex As Exception
            Button7.BackColor = System.Drawing.Color.Empty
            Button7.Text = "Single Sample"
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Polling is resumed even when recording failed, unless CheckBox1 pauses it.
        boolCommunicateFlag = Not CheckBox1.Checked
    End Sub

   

    ''' <summary>
    ''' Full reads run only while boolCommunicateFlag is True. A failure in the voltage, temperature
    ''' or Rev2 read, or in Openbalancing, aborts the tick into the Catch, which ends the session.
    ''' SOC, version and balance-status failures only set strErrorMessage.
    ''' </summary>
    Private Sub Timer1_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If boolCommunicateFlag Then
            Try


                StatusCellVoltages_refresh()
                StatusTemperature_refresh()

                ReadBatteryBankVoltage(paramcom, paramBattery)
                ReadBatteryTemperature(paramcom, paramBattery)

                ReadRev2Data(paramcom, paramBattery)

                ' Cells 1 to 4 always count. Cells 5 and 6 count only when strVoltNO is 6, so
                ' their flags are ignored on a 4-cell module.
                Dim balancecell As Boolean
                balancecell = paramBattery.Bal_Cell_1 Or paramBattery.Bal_Cell_2 Or paramBattery.Bal_Cell_3 Or paramBattery.Bal_Cell_4
                If strVoltNO = 6 Then
                    balancecell = balancecell Or paramBattery.Bal_Cell_5 Or paramBattery.Bal_Cell_6
                End If


                If paramBattery.Balancing Or balancecell Then
                    lblBalancing.Text = "Balance Active"
                    lblBalancing.BackColor = Color.Yellow
                Else

                    lblBalancing.Text = "Balance Inactive"
                    lblBalancing.BackColor = Color.YellowGreen

                End If

                SOC_refresh()

                ' boolFirstBalanceFlag is set on each module selection, so Openbalancing runs
                ' once, on the first tick that reaches here. A failure throws a configuration hint
                ' that stops polling and leaves the flag set.
                If boolFirstBalanceFlag Then
                    Try
                        Openbalancing(paramcom, paramBattery)
                    Catch ex As Exception

                        Throw New Exception("Pls check config:the Com port or ModuleID ")

                    End Try

                    boolFirstBalanceFlag = False

                End If

                ' Each of these reads is guarded separately, so one failing does not skip the
                ' others or stop Timer1.
                Try
                    ReadBatterySoc(paramcom, paramBattery)
                Catch ex As Exception
                    strErrorMessage = "Communication Error"
                End Try

                Try
                    ReadBatteryVersion(paramcom, paramBattery)
                Catch ex As Exception
                    strErrorMessage = "Communication Error"
                End Try


                Try
                    ReadBatteryBalanceStatus(paramcom, paramBattery)
                Catch ex As Exception
                    strErrorMessage = "Communication Error"
                End Try


                ' The tick never clears strErrorMessage, so once any guarded read has failed,
                ' later ticks keep showing "Communication Error".
                If strErrorMessage = "" Then
                    TxtError.Text = "No Error!"

                Else
                    TxtError.Text = strErrorMessage
                    TxtError.BackColor = Color.Pink

                End If

            Catch ex As Exception
                ' Polling stops on any unguarded failure. If ButtonRead already reads "Start
                ' Read", the session was stopped and nothing more is done. Otherwise both
                ' recording modes are reset, the recording buttons are disabled, the port is
                ' closed and the displays are refreshed.
                Timer1.Enabled = False
                boolCommunicateFlag = False
                If ButtonRead.Text = "Start Read" Then

                Else
                    MsgBox("Lost Communication!", MsgBoxStyle.Information)
                    If Button7.Text = "DataRecording" Then
                        Button7.Text = "Single Sample"
                        boolCurrentStatus = False
                        Button7.BackColor = System.Drawing.Color.Empty
                    End If
                    If Button4.Text = "Stop Record" Then
                        Timer2.Enabled = False
                        Button4.Text = "Record Continuously"
                        Button4.BackColor = System.Drawing.Color.Empty
                    End If

                    Button7.Enabled = False
                    Button4.Enabled = False
                    ButtonRead.Text = "Start Read"
                    ButtonRead.BackColor = System.Drawing.Color.Empty
                    If paramcom.IsOpen() Then
                        paramcom.Close()
                    End If

                    StatusCellVoltages_refresh()
                    StatusTemperature_refresh()
                    SOC_refresh()
                    Others_refresh()
                    ' Advances the module ID the same way as after a single sample.
                    If boolNextIdFlag Then
                        ComboBoxModuleID.Text = strCurrentID + 1
                    End If

                    TxtRev.Text = ""
                    txtModel.Text = ""


                End If

            End Try
        Else
            Try
                ' While paused, only this read runs. Its errors are ignored, so a paused tick
                ' never disables Timer1.
                ReadBatterySocRefresh(paramcom, paramBattery)

            Catch ex As Exception

            End Try

        End If

    End Sub
    'record data function
    Private Function recorddata(ByVal parafilename As String) As Integer

        ' Builds one row from the text boxes and the cell-diff variables and appends it to
        ' parafilename. No return value is assigned, so the Integer result is 0. Errors are
        ' rethrown wrapped with the inner exception text.
        Try
            Dim sw As StreamWriter = Nothing
            Dim strline As String = ""
            Try


                ' The timestamp is month-first with milliseconds. Fields are joined without
                ' quoting, so a comma inside any text box adds a column.
                strline = Format(Now(), "MM/dd/yyyy HH:mm:ss.fff") & "," & txtModel.Text & "," & TxtSN.Text & "," _
                & ComboBoxModuleID.Text & "," & TxtStatusTemp1.Text & "," & TxtStatusTemp2.Text & "," & TxtStatusTemp3.Text & "," & TxtStatusTemp4.Text & "," & TxtStatusTemp5.Text & "," & TxtStatusTemp6.Text & "," & TxtStatusPCBA.Text & "," & TxtCurrent.Text & ""
              
                ' The 4-cell branch writes two empty fields to keep later columns under their
                ' headers. If strVoltNO is neither 4 nor 6, no voltage or limit columns are added.
                If strVoltNO = 4 Then

                    strline = strline & "," & TxtStatusV1.Text & "," & TxtStatusV2.Text & "," & TxtStatusV3.Text & "," & TxtStatusV4.Text & ",,," & intCellVoltDiff.ToString & "," & TxtVD.Text & "," _
                    & strVoltDiffStatus & "," & txtCellMin.Text & "," _
                    & intStandardCellMin.ToString & "," & strVoltMinStatus & "," & txtCellMax.Text & "," & TxtStatusMV.Text & ""
                ElseIf strVoltNO = 6 Then

                    strline = strline & "," & TxtStatusV1.Text & "," & TxtStatusV2.Text & "," & TxtStatusV3.Text & "," & TxtStatusV4.Text & "," & TxtStatusV5.Text & "," _
                    & TxtStatusV6.Text & "," & intCellVoltDiff.ToString & "," & TxtVD.Text & "," _
                    & strVoltDiffStatus & "," & txtCellMin.Text & "," _
                    & intStandardCellMin.ToString & "," & strVoltMinStatus & "," & txtCellMax.Text & "," & TxtStatusMV.Text & ""
                End If

                ' The same flag picks the header layout. The header is written once per file but
                ' this flag is read on every row, so changing it mid-file misaligns the columns.
                If boolProductionConfigurationFlag Then
                    strline = strline & "," & TxtSOC.Text & "," & Txtdate.Text & "," & TxtRev.Text & "," & TxtError.Text & "," & TxtBalance.Text & ""

                Else
                    strline = strline & "," & TxtVrefN.Text & "," & TxtVrefP.Text & "," & TxtGainN.Text _
                & "," & TxtGainP.Text & "," & TxtSOC.Text & "," & Txtdate.Text & "," _
                & TxtRev.Text & "," & TxtError.Text & "," & TxtBalance.Text & ""


                End If


                ' Append mode creates the file if it is absent.
                sw = New StreamWriter(parafilename, True)
                'Write a line of text.

                sw.WriteLine(strline)


            Catch ex As Exception
                Throw New Exception(ex.ToString)
            Finally

                If Not sw Is Nothing Then sw.Close()
            End Try

            If strline = "" Then

                Throw New Exception("There no data,Please read data at first!")
            End If

        Catch ex As Exception

            Throw New Exception(ex.ToString)
        End Try


    End Function

    ''' <summary>
    ''' Only fills TxtPath. Nothing is saved until Button1_Click.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try

            FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
            FolderBrowserDialog1.SelectedPath = Application.StartupPath
            FolderBrowserDialog1.Description = "Select path of recording data "

            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                TxtPath.Text = FolderBrowserDialog1.SelectedPath

            End If

        Catch ex As Exception
            MsgBox("Data logging path NOT SET!", MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Rejected only when both boxes are blank, so either one on its own is saved.
            If TxtPath.Text.Trim = "" And TxtExtend.Text.Trim = "" Then
                MsgBox("Data logging path NOT SET!", MsgBoxStyle.Critical)

                Exit Sub

            Else
                m_settings.SetValue("RecordDataPath", TxtPath.Text)
                m_settings.SetValue("EXTENTED_TEXT", TxtExtend.Text)
                MsgBox("Data logging path SET OK!", MsgBoxStyle.Information)

            End If
            ' Clearing both names makes the next recording start a new file with a new header.
            strfilename = ""
            strContinuousfilename = ""

        Catch ex As Exception
            MsgBox("Data logging path NOT SET!", MsgBoxStyle.Critical)
        End Try


    End Sub

    ''' <summary>
    ''' Selecting a module marks Openbalancing as pending and disables recording. A new session
    ''' starts only while reading is active ("Stop Read"); otherwise Timer1 is stopped.
    ''' </summary>
    Private Sub ComboBoxModuleID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModuleID.SelectedIndexChanged
        Try
            boolFirstBalanceFlag = True
            Button7.Enabled = False
            Button4.Enabled = False
            txtCalibrateCount.Text = ""
            Cursor = Cursors.WaitCursor
            If ButtonRead.Text = "Stop Read" Then

                Timer1.Enabled = False
                If Timer2.Enabled Then
                    Timer2.Enabled = False
                End If

                ' Unchecking raises CheckBox1_CheckedChanged, which sets boolCommunicateFlag back
                ' to True.
                If CheckBox1.Checked Then
                    ' A checked pause box would otherwise keep polling off after the switch.
                    CheckBox1.Checked = False

                End If

                If paramcom.IsOpen() Then

                    paramcom.Close()
                End If

                Try


                    ' Wake sequence: open at 9600 baud, send Wakeup, then reopen at 115200 for all
                    ' later traffic.
                    paramcom.Open(strCurrentCOM, 9600, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)
                    paramcom.Write(paramBattery.Wakeup())
                    paramcom.Close()
                    paramcom.Open(strCurrentCOM, 115200, 8, RS232.DataParity.Parity_Mark, RS232.DataStopBit.StopBit_1, 512)

                    'read module model
                    Try
                        ' The address is zero-based, so module ID 1 becomes address 0. A -1 from
                        ' Read skips parsing, and model-read errors are ignored, so m_model keeps
                        ' its previous value.
                        paramBattery.ADDRESS = ComboBoxModuleID.Text - 1
                        paramcom.Write(paramBattery.ModelReadSend())

                        If paramcom.Read(9) <> -1 Then

                            If paramBattery.ModelReadReturn(paramcom.InputStream()) Then
                                m_model = paramBattery.MODEL
                            End If

                        End If
                    Catch ex1 As Exception

                    End Try

                    ' The three listed 12-series models, Rev 1 and Rev 2, use 4 cells, and the
                    ' 18-series uses 6. An unlisted model leaves strVoltNO unchanged.
                    Select Case m_model
                        Case "U1-12XP Rev. 1", "U24-12XP Rev. 1", "U27-12XP Rev. 1", "U1-12XP Rev. 2", "U24-12XP Rev. 2", "U27-12XP Rev. 2"
                            strVoltNO = 4
                        Case "UEV-18XP Rev. 1", "UEV-18XP Rev. 2"
                            strVoltNO = 6
                    End Select


                    paramBattery.MODE = strVoltNO
                    paramBattery.ADDRESS = ComboBoxModuleID.Text - 1
                    strCurrentID = ComboBoxModuleID.Text


                Catch ex As Exception
                    ' The outer Catch shows this message. When opening fails, Button7, Button4
                    ' and Timer1 all stay disabled.
                    Throw New Exception("Open communication port fail")

                End Try
                ' Reached only after the port opened. Timer2 resumes if continuous recording was
                ' on before the switch.
                Button7.Enabled = True
                Button4.Enabled = True
                Timer1.Enabled = True

                If Button4.Text = "Stop Record" Then
                    Timer2.Enabled = True

                End If

                boolCommunicateFlag = True

            Else
                Timer1.Enabled = False
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Changing port during an active read is refused and the selection reverted to strCurrentCOM.
    ''' </summary>
    Private Sub ComboBoxCOM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCOM.SelectedIndexChanged
        Try
            If ButtonRead.Text = "Stop Read" Then
                If strCurrentCOM <> ComboBoxCOM.Text Then
                    MsgBox("PLEASE STOP READ FIRST!", MsgBoxStyle.Critical)
                    ComboBoxCOM.Text = strCurrentCOM
                    Exit Sub
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub


   
    ''' <summary>
    ''' Calibrates the temperature reading. It requires CheckBox1 to be checked, that is, polling
    ''' paused. The digit-only check rejects signs and decimal points: "25" passes, "-5" and "25.5"
    ''' are rejected.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer


        Try
            If CheckBox1.Checked Then

            Else
                MsgBox("Please stop read first!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If TxtCalTemp.Text.Trim = "" Then

                MsgBox("Please enter Ref. Temp first!", MsgBoxStyle.Critical)

                Exit Sub

            End If

            Dim str As String = TxtCalTemp.Text
            Dim c As Char
            For i = 0 To str.Length - 1
                c = str(i)
                If Char.IsNumber(c) = False Then

                    MsgBox("Enter temperature in whole C only", MsgBoxStyle.Critical)

                    Exit Sub
                End If
            Next


            If Int(Val(TxtCalTemp.Text)) <> CDbl(TxtCalTemp.Text.Trim) Then


                Exit Sub

            Else

                If MessageBox.Show("The module(s) MUST have been allowed to thermally stabilize prior to calibration.Failure to permit thermal stablilisation will result in incorrect temperature reading & system operation!", "Undo", MessageBoxButtons.OKCancel, _
                    MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                 
                If Not TxtCalTemp.Text = Nothing Then

                    ' Commands are written with no reply read back, so the success message means
                    ' only that no write threw.
                    paramcom.Write(paramBattery.EnterCalibrationMode())

                    ' The value is sent in hundredths of a degree: "25" becomes 2500, the same
                    ' 0.01C unit as the CSV temperature columns.
                    paramcom.Write(paramBattery.SendTempData(Val(TxtCalTemp.Text) * 100))

                    paramcom.Write(paramBattery.CalibrateTemp())

                    paramcom.Write(paramBattery.ExitCalibrationMode())
                    MsgBox("Temperature calibrated sucessful!", MsgBoxStyle.Information)

                Else
                    MsgBox("Temperature calibration Failed!", MsgBoxStyle.Critical)
                End If
            End If
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' This also runs when ComboBoxModuleID_SelectedIndexChanged unchecks the box in code.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked Then
            boolCommunicateFlag = False

        Else

            boolCommunicateFlag = True
        End If

    End Sub

    ''' <summary>
    ''' Toggles continuous recording through Timer2. The interval is checked before the stop branch,
    ''' so stopping also needs a valid interval in the box.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i As Integer
        Dim str As String


        Try
            If TxtBalance.Text.Trim = "" Then
                MsgBox("Please allow time to read module data!", MsgBoxStyle.Critical)
                Exit Sub

            End If

            ' Clears a single-sample caption left in "DataRecording" so both modes are not shown
            ' at once.
            If Button7.Text = "DataRecording" Then

                If MessageBox.Show("Stop appending Records?", "Undo", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub

                Else

                    Button7.BackColor = System.Drawing.Color.Empty
                    Button7.Text = "Single Sample"

                End If

            End If

            If TxtInterval.Text.Trim = "" Then
                Throw New Exception("Please select timer interval!")

            End If

            ' Check that the interval contains digits only
            str = TxtInterval.Text

            Dim c As Char
            ' Digits only, so signs, spaces and decimal points are rejected before the range
            ' checks.
            For i = 0 To str.Length - 1
                c = str(i)
                If Char.IsNumber(c) = False Then
                    MsgBox(">=1 Second and <=36000 Second,IN Increments of 1 Second", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Next

            If CDbl(TxtInterval.Text.Trim) < 1 Then
                MsgBox(">=1 Second and <=36000 Second,IN Increments of 1 Second", MsgBoxStyle.Critical)
                Exit Sub
            End If

            If CDbl(TxtInterval.Text.Trim) > 36000 Then
                MsgBox(">=1 Second and <=36000 Second,IN Increments of 1 Second", MsgBoxStyle.Critical)
                Exit Sub
            End If

            If Button4.Text = "Stop Record" Then
                Timer2.Enabled = False
                Button4.Text = "Record Continuously"
                Button4.BackColor = System.Drawing.Color.Empty
                Exit Sub
            Else
                Timer2.Enabled = True
                ' Seconds become milliseconds: "5" gives 5000, and the 36000 maximum gives
                ' 36,000,000, well within Integer range.
                Timer2.Interval = CDbl(TxtInterval.Text) * 1000
                Button4.Text = "Stop Record"
                Button4.BackColor = System.Drawing.Color.YellowGreen
            End If

        Catch ex As Exception
            ' Any error here leaves continuous recording off.
            Timer2.Enabled = False
            Button4.Text = "Record Continuously"
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
