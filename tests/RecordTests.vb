Public Class RecordTests

    Private Const Header As String = "Time,Model,SN,ID,CellTemp1(0.01C),CellTemp2(0.01C),CellTemp3(0.01C),CellTemp4(0.01C),CellTemp5(0.01C),CellTemp6(0.01C),PCBATemp(0.01C),Current(A)" &
        ",mVcell1,mVcell2,mVcell3,mVcell4,mVcell5,mVcell6,CellDiff(mV),CellDiff Test Limit(mV),CellDiff Status,VcellMin(mV),VcellMin Test Limit(mV),VcellMin Status,VcellMax(mv),ModuleVoltage(mV)"

    ''' <summary>Starts reading id and waits for a full poll.</summary>
    Private Shared Sub ReadUntilPolled(ByVal driver As FormDriver, ByVal bus As SerialBus, ByVal id As Integer)
        driver.StartRead(bus.Port, id)
        driver.WaitFor(Function() driver.Form.TxtBalance.Text <> "" AndAlso driver.Form.TxtSN.Text <> "")
    End Sub

    <Fact>
    Public Sub SingleSampleWritesTheProductionLayoutAndMovesToTheNextId()
        Using bus As New SerialBus("1/U1-12XP/2"), driver As New FormDriver()
            ReadUntilPolled(driver, bus, 1)
            ' A sample that can't be written leaves the button ready for the next one.
            Directory.Delete(driver.LogFolder)
            driver.Click(driver.Form.Button7)
            Assert.Contains("DirectoryNotFoundException", driver.Messages.Last())
            Assert.Equal("Single Sample", driver.Form.Button7.Text)
            Directory.CreateDirectory(driver.LogFolder)
            driver.Click(driver.Form.Button7)
            Assert.Contains("Record created for module ID 1", driver.Messages)
            Assert.DoesNotContain("Failed Cell Diff voltage", driver.Messages)
            Dim lines As String() = File.ReadAllLines(Directory.GetFiles(driver.LogFolder, "*.CSV").Single())
            Assert.Equal(2, lines.Length)
            Assert.Equal(Header & ",SOC(%),FwRev Date,FwRev,Error Code,Balance Status", lines(0))
            Assert.Equal("U1-12XP Rev. 2,20001,1,2510,2520,2530,2540,2550,2560,2950,1.5,3400,3402,3404,3406,,,6,10,PASS,3400,3335,PASS,3406,13612,87.5,2016-11-16,2.12,No Error!,Enabled",
                         lines(1).Substring(lines(1).IndexOf(","c) + 1))
            Assert.Equal("2", driver.Form.ComboBoxModuleID.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SingleSampleInTheEngineeringLayoutWarnsOnFailedSpreadAndMinimum()
        Using bus As New SerialBus("3/UEV-18XP/2/3300/3420/3390/3410/3405/3380"), driver As New FormDriver("ProductionConfigurationOption", "False", "MoveNextIdFlag", "False")
            ReadUntilPolled(driver, bus, 3)
            driver.Form.CheckBox1.Checked = True
            driver.Click(driver.Form.Button7)
            Assert.Equal({"Record created for module ID 3", "Failed Cell Diff voltage", "Failed Min cell block voltage"}, driver.Messages.Skip(1).Take(3))
            ' The sample leaves polling paused.
            driver.Form.TxtStatusV1.Text = "paused"
            driver.Run(1.5)
            Assert.Equal("paused", driver.Form.TxtStatusV1.Text)
            Dim lines As String() = File.ReadAllLines(Directory.GetFiles(driver.LogFolder, "*.CSV").Single())
            Assert.Equal(Header & ",VrefN,VrefP,GainN,GainP,SOC(%),FwRev Date,FwRev,Error Code,Balance Status", lines(0))
            Assert.EndsWith(",3,2510,2520,2530,2540,2550,2560,2950,1.5,3300,3420,3390,3410,3405,3380,120,10,FAIL,3300,3335,FAIL,3420,20305,1200,2500,1000,1003,87.5,2016-11-16,2.12,No Error!,Enabled", lines(1))
        End Using
    End Sub

    <Fact>
    Public Sub ContinuousSamplingWritesRowsUntilStoppedAndRefusesBadIntervals()
        Using bus As New SerialBus("1/U1-12XP/2"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            ReadUntilPolled(driver, bus, 1)
            For Each interval As String In {"0", "36001", "1a"}
                form.TxtInterval.Text = interval
                driver.Click(form.Button4)
                Assert.Equal(">=1 Second and <=36000 Second,IN Increments of 1 Second", driver.Messages.Last())
                Assert.False(form.Timer2.Enabled)
            Next

            form.TxtInterval.Text = "1"
            driver.Click(form.Button4)
            Assert.Equal("Stop Record", form.Button4.Text)
            Dim file As String = Nothing
            driver.WaitFor(Function()
                               file = Directory.GetFiles(driver.LogFolder, "*(Continuously).CSV").SingleOrDefault()
                               Return file IsNot Nothing AndAlso IO.File.ReadAllLines(file).Length >= 3
                           End Function)
            driver.Click(form.Button4)
            Assert.Equal("Record Continuously", form.Button4.Text)
            Dim rows As Integer = IO.File.ReadAllLines(file).Length
            driver.Run(2.5)
            Assert.Equal(rows, IO.File.ReadAllLines(file).Length)
            ' Stop Read ends continuous recording too, and so does lost communication.
            driver.Click(form.Button4)
            driver.Click(form.ButtonRead)
            rows = IO.File.ReadAllLines(file).Length
            driver.Run(2.5)
            Assert.Equal(rows, IO.File.ReadAllLines(file).Length)
            Assert.All(IO.File.ReadAllLines(file).Skip(1), Sub(line) Assert.Contains(",U1-12XP Rev. 2,20001,1,", line))
            ReadUntilPolled(driver, bus, 1)
            driver.Click(form.Button4)
            form.ComboBoxModuleID.Text = "5"
            driver.WaitFor(Function() form.ButtonRead.Text = "Start Read")
            Assert.Equal("Record Continuously", form.Button4.Text)
            rows = IO.File.ReadAllLines(file).Length
            driver.Run(2.5)
            Assert.Equal(rows, IO.File.ReadAllLines(file).Length)
        End Using
    End Sub

    <Fact>
    Public Sub SetFilenameStoresPathAndDescriptionThatNameTheNextRecord()
        Using bus As New SerialBus("1/U1-12XP/2"), driver As New FormDriver()
            Dim form As Form1 = driver.Form
            form.TxtPath.Text = ""
            form.TxtExtend.Text = ""
            driver.Click(form.Button1)
            Assert.Equal("Data logging path NOT SET!", driver.Messages.Last())

            form.TxtExtend.Text = "RigA"
            ReadUntilPolled(driver, bus, 1)
            Assert.Equal("Data logging path SET OK!", driver.Messages(1))
            Dim store As New Settings()
            Assert.Equal({driver.LogFolder, "RigA"}, {store.GetValue("RecordDataPath"), store.GetValue("EXTENTED_TEXT")})
            driver.Click(form.Button7)
            Assert.StartsWith("RigA_", Path.GetFileName(Directory.GetFiles(driver.LogFolder).Single()))
        End Using
    End Sub

    <Fact>
    Public Sub BrowsePicksTheLoggingFolder()
        Using driver As New FormDriver()
            driver.Form.TxtPath.Text = ""
            driver.Click(driver.Form.Button2)
            Assert.Equal(Application.StartupPath, driver.Form.TxtPath.Text)
        End Using
    End Sub

End Class
