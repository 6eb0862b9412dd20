' Runs when the main form loads and sets up its controls and saved settings. It fills the three
' module-ID lists and the COM-port list, then reads each stored setting from m_settings into a
' field. If a setting is empty or cannot be read, the default is written back and used instead. It
' then resets the voltage and status displays, builds the six-column battery-system grid and
' removes TabPage1. CellVoltages_refresh also switches the layout between production and
' calibration mode, using boolCalTab to track whether TabCal is currently shown. Each routine
' swallows its own exceptions, so a failure partway through silently skips the steps after it in
' that routine.
Imports System.IO.Ports
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form Load"
    ''' <summary>
    ''' Load handler that calls the refresh routines in a fixed order and stores the settings they
    ''' need. Any exception jumps to the empty outer Catch, which leaves the rest of the form
    ''' uninitialized without any message.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' These three calls give the module selector, the From list and the To list the same
            ' 1–128 choices, each starting at 1.
            ComboBoxModuleID_refresh()
            cmbIDFrom_refresh()
            cmbIDTo_refresh()
            txtCalibrateCount.Text = ""

            Try
                ' Each setting below follows one pattern: an empty stored value stores and uses
                ' the default, a non-empty value is used as it is, and any exception while reading
                ' stores and uses the default. A key that fails once is therefore written with its
                ' default.
                If m_settings.GetValue("COMPORT") = "" Then
                    m_settings.SetValue("COMPORT", "1")
                    strLastCom = 1
                Else
                    strLastCom = m_settings.GetValue("COMPORT")
                End If
            Catch ex As Exception
                m_settings.SetValue("COMPORT", "1")
                strLastCom = 1
            End Try

            ' The port list is built from the available ports and selects its first entry,
            ' whatever the stored COMPORT value is.
            ComboBoxCOM_refresh()
            Try
                ' With no saved path, the application's startup folder becomes the record data
                ' folder and is saved for later runs.
                If m_settings.GetValue("RecordDataPath") = "" Then
                    m_settings.SetValue("RecordDataPath", Application.StartupPath)
                    strRecorddatapath = Application.StartupPath
                Else
                    strRecorddatapath = m_settings.GetValue("RecordDataPath")
                End If
            Catch ex As Exception
                m_settings.SetValue("RecordDataPath", Application.StartupPath)
                strRecorddatapath = Application.StartupPath
            End Try


            Try
                ' An empty value is written back unchanged, so the key ends up stored even when no
                ' extension text has been set.
                If m_settings.GetValue("EXTENTED_TEXT") = "" Then
                    m_settings.SetValue("EXTENTED_TEXT", "")
                    strRecordfilename = ""
                Else
                    strRecordfilename = m_settings.GetValue("EXTENTED_TEXT")
                End If
            Catch ex As Exception
                m_settings.SetValue("EXTENTED_TEXT", "")
                strRecordfilename = ""
            End Try


            ' These calls reset the measurement, status and settings displays before the controls
            ' below are set.
            CellVoltages_refresh()
            Temperature_refresh()
            StatusCellVoltages_refresh()
            StatusTemperature_refresh()
            SOC_refresh()
            Others_refresh()

            Setting_refresh()
            ComboBoxNewID_refresh()


            ' Button7 and Button4 start disabled here, even though CellVoltages_refresh sets
            ' Button4 visible in both modes.
            Button7.Enabled = False
            Button4.Enabled = False

            TxtPath.Text = strRecorddatapath
            TxtExtend.Text = strRecordfilename
            strfilename = ""
            strContinuousfilename = ""

            txtModel.Text = ""

            ' The column count must be set before the six columns are named below, because
            ' Columns(5) exists only after this line.
            BatterySysGrid.ColumnCount = 6
            BatterySysGrid.ColumnHeadersVisible = True
            BatterySysGrid.RowHeadersVisible = False
            BatterySysGrid.Columns(0).Name = "Module ID"
            BatterySysGrid.Columns(1).Name = "Module Type"
            BatterySysGrid.Columns(2).Name = "Serial Number"
            BatterySysGrid.Columns(3).Name = "Firmware Revision"
            BatterySysGrid.Columns(4).Name = "Firmware Date"
            BatterySysGrid.Columns(5).Name = "Calibration Mode"

            ' TabPage1 is taken off the tab control, so it is never shown after load.
            TabBattControl.TabPages.Remove(TabPage1)

        Catch ex As Exception

        End Try


    End Sub
#End Region


#Region "TabPage"

    Private Sub ComboBoxModuleID_refresh()

        Try
            ComboBoxModuleID.Items.Clear()
            ' Adds 128 entries, "1" to "128". Assigning the integer 1 to Text shows "1" through
            ' implicit conversion.
            For i As Integer = 1 To 128
                ComboBoxModuleID.Items.Add(i.ToString())
            Next
            ComboBoxModuleID.Text = 1

        Catch ex As Exception

        End Try

    End Sub


    Private Sub cmbIDFrom_refresh()
        Try
            cmbIDFrom.Items.Clear()
            For i As Integer = 1 To 128
                cmbIDFrom.Items.Add(i.ToString())
            Next
            cmbIDFrom.Text = 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbIDTo_refresh()
        Try
            cmbIDTo.Items.Clear()
            For i As Integer = 1 To 128
                cmbIDTo.Items.Add(i.ToString())
            Next
            cmbIDTo.Text = 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ComboBoxCOM_refresh()

        Try
            ComboBoxCOM.Items.Clear()
            ' Setting SelectedIndex to 0 throws when no ports were found; the empty Catch then
            ' leaves the list empty with no selection.
            ComboBoxCOM.Items.AddRange(paramcom.AvailableComPorts)
            ComboBoxCOM.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CellVoltages_refresh()

        Try

            ' The six cell-voltage boxes are reset to a fixed text and their back colour is
            ' cleared, which removes any earlier status colouring.
            TxtV1.Text = "3300"
            TxtV1.BackColor = Drawing.Color.Empty
            TxtV2.Text = "3300"
            TxtV2.BackColor = Drawing.Color.Empty
            TxtV3.Text = "3300"
            TxtV3.BackColor = Drawing.Color.Empty
            TxtV4.Text = "3300"
            TxtV4.BackColor = Drawing.Color.Empty
            TxtV5.Text = "3300"
            TxtV5.BackColor = Drawing.Color.Empty
            TxtV6.Text = "3300"
            TxtV6.BackColor = Drawing.Color.Empty

            Try
                If m_settings.GetValue("CellDiffLimit") = "" Then
                    m_settings.SetValue("CellDiffLimit", "10")
                    intStandardVD = 10
                Else
                    ' The stored text is converted to the field's type on assignment. Text that
                    ' cannot be converted throws, so the Catch stores and uses 10 instead.
                    intStandardVD = m_settings.GetValue("CellDiffLimit")
                End If
            Catch ex As Exception
                m_settings.SetValue("CellDiffLimit", "10")
                intStandardVD = 10
            End Try


            TxtVD.Text = intStandardVD

            Try
                If m_settings.GetValue("CellMinLimit") = "" Then
                    m_settings.SetValue("CellMinLimit", "3335")
                    intStandardCellMin = 3335
                Else
                    intStandardCellMin = m_settings.GetValue("CellMinLimit")
                End If
            Catch ex As Exception
                m_settings.SetValue("CellMinLimit", "3335")
                intStandardCellMin = 3335
            End Try


            txtVcellMinLimit.Text = intStandardCellMin

            Try
                If m_settings.GetValue("CellMaxLimit") = "" Then
                    m_settings.SetValue("CellMaxLimit", "3650")
                    intStandardCellMax = 3650
                Else
                    intStandardCellMax = m_settings.GetValue("CellMaxLimit")
                End If
            Catch ex As Exception
                m_settings.SetValue("CellMaxLimit", "3650")
                intStandardCellMax = 3650
            End Try

            txtVcellMaxLimit.Text = intStandardCellMax


            Try
                If m_settings.GetValue("MoveNextIdFlag") = "" Then
                    m_settings.SetValue("MoveNextIdFlag", "True")
                    boolNextIdFlag = True
                Else
                    ' The stored text is converted to Boolean on assignment, so "True" or "False"
                    ' work. Any other text throws, and the Catch falls back to True.
                    boolNextIdFlag = m_settings.GetValue("MoveNextIdFlag")
                End If
            Catch ex As Exception
                m_settings.SetValue("MoveNextIdFlag", "True")
                boolNextIdFlag = True
            End Try

            Try
                If m_settings.GetValue("ProductionConfigurationOption") = "" Then
                    m_settings.SetValue("ProductionConfigurationOption", "True")
                    boolProductionConfigurationFlag = True
                Else
                    boolProductionConfigurationFlag = m_settings.GetValue("ProductionConfigurationOption")
                End If
            Catch ex As Exception
                m_settings.SetValue("ProductionConfigurationOption", "True")
                boolProductionConfigurationFlag = True
            End Try

            ' Label26 is hidden only in production mode. The calibration branch below is where it
            ' is shown again.
            If boolProductionConfigurationFlag = True Then
                Label26.Visible = False
            End If

            TxtVD.BackColor = Drawing.Color.Empty
            TxtModuleV.Text = "26500"
            TxtModuleV.BackColor = Drawing.Color.Empty

            ' Clears entries 0 through 8 (nine slots). If strCellVolt is shorter, the loop throws
            ' and the outer Catch skips the rest of this routine.
            For j As Integer = 0 To 8
                strCellVolt(j) = ""
            Next

            strModuleV = ""
            intCellVoltDiff = 0
            intCellVoltMin = 0
            strVoltDiffStatus = ""
            strVoltMinStatus = ""

            ' boolCalTab records whether TabCal is in the tab control. Checking it before removing
            ' or adding keeps repeated calls from trying to remove an absent page or add a second
            ' copy.
            If boolProductionConfigurationFlag = True Then
                If boolCalTab = True Then
                    TabBattControl.TabPages.Remove(TabCal)
                    boolCalTab = False
                End If
                ' Production mode hides the module-voltage, cell-voltage and temperature boxes and
                ' the calibration controls, but keeps the interval entry and Button4 visible.
                Label7.Visible = False
                TxtModuleV.Visible = False
                TxtV1.Visible = False
                TxtV2.Visible = False
                TxtV3.Visible = False
                TxtV4.Visible = False
                TxtV5.Visible = False
                TxtV6.Visible = False
                TxtPCBA.Visible = False
                TxtT1.Visible = False
                TxtT2.Visible = False
                TxtT3.Visible = False
                TxtT4.Visible = False
                TxtT5.Visible = False
                TxtT6.Visible = False
                Label42.Visible = False
                GroupBox10.Visible = False
                Label5.Visible = False
                TxtCalTemp.Visible = False
                CheckBox1.Visible = False
                Label9.Visible = False
                Button4.Visible = True
                Label6.Visible = True
                TxtInterval.Visible = True
                Label8.Visible = False

            Else
                ' Calibration mode adds TabCal back only if it is absent. The page is appended at
                ' the end of the tab control, not at its earlier position.
                If boolCalTab = False Then
                    TabBattControl.TabPages.Add(TabCal)
                    boolCalTab = True
                End If

                ' This branch shows every control hidden above, including Label26, so switching
                ' modes restores the full layout.
                Label7.Visible = True
                TxtModuleV.Visible = True
                TxtV1.Visible = True
                TxtV2.Visible = True
                TxtV3.Visible = True
                TxtV4.Visible = True
                TxtV5.Visible = True
                TxtV6.Visible = True
                TxtPCBA.Visible = True
                TxtT1.Visible = True
                TxtT2.Visible = True
                TxtT3.Visible = True
                TxtT4.Visible = True
                TxtT5.Visible = True
                TxtT6.Visible = True
                Label42.Visible = True
                GroupBox10.Visible = True
                Label5.Visible = True
                TxtCalTemp.Visible = True
                CheckBox1.Visible = True
                Label9.Visible = True
                Button4.Visible = True
                Label6.Visible = True
                TxtInterval.Visible = True
                Label8.Visible = True
                Label26.Visible = True
            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
