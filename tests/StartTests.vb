''' <summary>
''' Checks start-up: the main form the application framework creates, and what a first run through
''' FormDriver stores and shows under the production configuration.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TheApplicationMakesForm1ItsMainForm()
        Dim program As New Global.BatteryDialog.My.MyApplication()
        ' OnCreateMainForm is a non-public instance method, so it is reached by reflection; this
        ' sets the main form without running the whole application.
        GetType(Global.BatteryDialog.My.MyApplication).GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(program, Nothing)
        Assert.IsType(Of Form1)(program.ApplicationContext.MainForm)
        program.ApplicationContext.MainForm.Dispose()
    End Sub

    <Fact>
    Public Sub FirstStartWritesTheDefaultsAndShowsTheProductionWindow()
        Using driver As New FormDriver()
            Dim form As Form1 = driver.Form
            ' Items are compared as strings in order, so the list must hold "1" through "128".
            Assert.Equal(Enumerable.Range(1, 128).Select(Function(i) i.ToString()), form.ComboBoxModuleID.Items.Cast(Of String)())
            Assert.Equal(128, form.cmbIDFrom.Items.Count)
            Assert.Equal({"10", "3335", "3650"}, {form.TxtVD.Text, form.txtVcellMinLimit.Text, form.txtVcellMaxLimit.Text})
            Dim store As New Settings()
            ' Each key is also the assertion message, so a failure names the missing setting.
            For Each name As String In {"COMPORT", "RecordDataPath", "EXTENTED_TEXT", "CellDiffLimit", "CellMinLimit", "CellMaxLimit", "MoveNextIdFlag", "ProductionConfigurationOption"}
                Assert.True(store.Exists(name), name)
            Next
            Assert.Equal("True", store.GetValue("ProductionConfigurationOption"))
            ' In production mode these tabs must be removed from TabPages, not just hidden.
            Assert.False(form.TabBattControl.TabPages.Contains(form.TabCal))
            Assert.False(form.TabBattControl.TabPages.Contains(form.TabPage1))
            Assert.False(form.GroupBox10.Visible)
            Assert.False(form.CheckBox1.Visible)
        End Using
    End Sub

End Class
