''' <summary>
''' Drives the settings window through the main window's buttons and checks what it keeps: first-run
''' setup, the install-folder check, the schedule stored in updateTime with the task it records, the
''' tab each button opens, the About page and the reset. Each instance gets a new temporary install
''' folder, a task record file beside it and its own Ui for message-box texts and answers.
''' </summary>
Public Class SettingsTests
    Private ReadOnly installFolder As String = Path.Combine(Path.GetTempPath(), "ChromiumUpdateTests", Guid.NewGuid().ToString(), "Chromium")
    ''' <summary>
    ''' The record sits in a tasks folder beside the install folder, inside this instance's unique
    ''' temp folder, so each test reads only its own task.
    ''' </summary>
    Private ReadOnly taskRecord As String = Path.Combine(installFolder, "..", "tasks", "ChromiumUpdateSchedule")
    Private ReadOnly ui As New Ui

    Public Sub New()
        Directory.CreateDirectory(installFolder)
        ' The schtasks stand-in records its tasks here.
        Environment.SetEnvironmentVariable("SCHTASKS_DIR", Path.GetDirectoryName(taskRecord))
        Program.Settings.firstRun = False
        Program.Settings.chromiumInstallLocation = installFolder
        Program.Settings.updateTime = "NONE"
        Program.Settings.lastUpdate = "1970.01.01"
    End Sub

    Private Function RecordedTask() As String
        ' The task may be written after Save returns, so this pumps the UI thread for up to ten
        ' seconds until the file exists; if it never does, the read throws and fails the test.
        Ui.PumpUntil(Function() File.Exists(taskRecord), 10)
        Return File.ReadAllText(taskRecord)
    End Function

    <Fact>
    Public Sub FirstRunSetupSavesTheFolderAndWeeklyScheduleAndEnablesTheMainWindow()
        ' With firstRun set, showing the main window opens the settings window as first-run setup
        ' and disables the main window's four buttons.
        Program.Settings.firstRun = True
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   Dim settings = Program.MyProject.Forms.settings
                   Assert.True(settings.Visible)
                   Assert.Equal("First Run", settings.Text)
                   Assert.False(main.buttonUpdateNow.Enabled OrElse main.buttonSettings.Enabled OrElse main.buttonSchedule.Enabled OrElse main.buttonAbout.Enabled)

                   settings.buttonNext.PerformClick()
                   Assert.Same(settings.tabPage2, settings.tabContainerFirstRun.SelectedTab)
                   Assert.Equal("Weekly", settings.cmbUpdateFreq.Text)
                   settings.buttonSave.PerformClick()
                   Assert.True(settings.IsDisposed)
                   Assert.True(main.buttonUpdateNow.Enabled AndAlso main.buttonSettings.Enabled AndAlso main.buttonSchedule.Enabled AndAlso main.buttonAbout.Enabled)
                   ' Only the start is compared, because the weekly record goes on with the
                   ' weekday and time lines, which this test does not set.
                   Assert.StartsWith("/TR " & Application.ExecutablePath & " /S" & vbLf & "/SC WEEKLY", RecordedTask())
               End Sub)
        Assert.Empty(ui.Shown)
        Assert.False(Program.Settings.firstRun)
        Assert.Equal(installFolder, Program.Settings.chromiumInstallLocation)
        ' A weekly schedule is stored behind the W. prefix.
        Assert.StartsWith("W.", Program.Settings.updateTime)
    End Sub

    <Fact>
    Public Sub NextAsksToCreateAMissingFolder()
        Program.Settings.firstRun = True
        Program.Settings.chromiumInstallLocation = installFolder & "Missing"
        ' Answers in order: OK to the first box, whose text is not checked; No to creating the
        ' folder; OK to being told to pick another; Yes to creating it on the second Next.
        ui.Answers.Enqueue("OK")
        ui.Answers.Enqueue("No")
        ui.Answers.Enqueue("OK")
        ui.Answers.Enqueue("Yes")
        ui.Run(Sub()
                   Program.MyProject.Forms.main.Show()
                   Dim settings = Program.MyProject.Forms.settings
                   ' The setting now names an existing folder, yet Next still asks about the
                   ' missing one, so the check uses the path the form opened with; after the No
                   ' the setting stays as set here.
                   Program.Settings.chromiumInstallLocation = installFolder
                   settings.buttonNext.PerformClick()
                   Assert.Same(settings.tabPage1, settings.tabContainerFirstRun.SelectedTab)
                   Assert.Equal(installFolder, Program.Settings.chromiumInstallLocation)

                   settings.buttonNext.PerformClick()
                   Assert.Same(settings.tabPage2, settings.tabContainerFirstRun.SelectedTab)
               End Sub)
        Assert.Equal({"Your selected directory does not exist. Should I create it?", "Please select another install location, then.",
                      "Your selected directory does not exist. Should I create it?"}, ui.Shown.Skip(1))
        ' Accepting the creation stores the new path in the setting even though Save was never
        ' pressed.
        Assert.Equal(installFolder & "Missing", Program.Settings.chromiumInstallLocation)
    End Sub

    ''' <summary>
    ''' updateTime packs the schedule as a letter and the picked values: NONE when off, D. with the
    ''' time, W. with the time and the weekday picker, M. with the time and the day-of-month picker.
    ''' The task gets the time as hours and minutes without seconds, 7:08:09 as 07:08, the weekday
    ''' as three capitals, and the day of the month as two digits, 6 as 06.
    ''' </summary>
    <Theory>
    <InlineData(-1, "NONE", Nothing)>
    <InlineData(0, "D.3/5/2026 7:08:09 AM", "/SC DAILY" & vbLf & "/ST 07:08")>
    <InlineData(1, "W.3/5/2026 7:08:09 AM.3/4/2026 7:08:09 AM", "/SC WEEKLY" & vbLf & "/D WED" & vbLf & "/ST 07:08")>
    <InlineData(2, "M.3/5/2026 7:08:09 AM.3/6/2026 7:08:09 AM", "/SC MONTHLY" & vbLf & "/D 06" & vbLf & "/ST 07:08")>
    Public Sub ScheduleIsSavedWithTheTaskAndShownAgain(ByVal frequency As Integer, ByVal updateTime As String, ByVal task As String)
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   main.buttonSchedule.PerformClick()
                   Dim settings = Program.MyProject.Forms.settings
                   ' Opened with updateTime NONE, the schedule controls start disabled.
                   Assert.False(settings.boxUpdateSettings.Enabled)
                   settings.checkBoxSchedule.Checked = frequency >= 0
                   settings.cmbUpdateFreq.SelectedIndex = frequency
                   settings.dtPickerTime.Value = #3/5/2026 7:08:09 AM#
                   settings.dtPickerDay.Value = #3/4/2026 7:08:09 AM#
                   settings.dtPickerDOM.Value = #3/6/2026 7:08:09 AM#
                   settings.buttonSave.PerformClick()
                   Assert.Equal(updateTime, Program.Settings.updateTime)
                   If task Is Nothing Then
                       Assert.False(File.Exists(taskRecord))
                   Else
                       ' Each line of the record, the last included, ends in a line feed.
                       Assert.Equal("/TR " & Application.ExecutablePath & " /S" & vbLf & task & vbLf, RecordedTask())
                   End If

                   ' A new settings window reads updateTime back into its controls.
                   main.buttonSchedule.PerformClick()
                   settings = Program.MyProject.Forms.settings
                   Assert.Equal(frequency >= 0, settings.boxUpdateSettings.Enabled)
                   Assert.Equal(frequency, settings.cmbUpdateFreq.SelectedIndex)
                   If frequency >= 0 Then Assert.Equal(#3/5/2026 7:08:09 AM#, settings.dtPickerTime.Value)
                   ' Only the weekday and the day of the month reach the task, so only those are
                   ' compared.
                   If frequency = 1 Then Assert.Equal(DayOfWeek.Wednesday, settings.dtPickerDay.Value.DayOfWeek)
                   If frequency = 2 Then Assert.Equal(6, settings.dtPickerDOM.Value.Day)
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsOpenOnTheirTabAndCancelGivesUpdateNowBack()
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   ' Cancel disposed the previous window, so each button gets a new one opened on
                   ' its own tab.
                   For Each choice In {(main.buttonSettings, "tabPage1"), (main.buttonSchedule, "tabPage2"), (main.buttonAbout, "tabAbout")}
                       choice.Item1.PerformClick()
                       Dim settings = Program.MyProject.Forms.settings
                       Assert.Equal("Settings", settings.Text)
                       Assert.Equal(choice.Item2, settings.tabContainerFirstRun.SelectedTab.Name)
                       Assert.Equal(4, settings.tabContainerFirstRun.TabPages.Count)
                       Assert.False(main.buttonUpdateNow.Enabled)
                       settings.tabContainerFirstRun.SelectedTab = settings.tabPage1
                       ' Outside first-run setup the first tab's Next button reads Save.
                       Assert.Equal("Save", settings.buttonNext.Text)
                       settings.btnCancel0.PerformClick()
                       Assert.True(settings.IsDisposed)
                       Assert.True(main.buttonUpdateNow.Enabled)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndLogo()
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   main.buttonAbout.PerformClick()
                   Dim settings = Program.MyProject.Forms.settings
                   Assert.Equal("ChromiumUpdate v" & GetType(ChromiumUpdate.main).Assembly.GetName().Version.ToString(), settings.aboutTitle.Text)
                   Assert.NotNull(settings.PictureBox1.Image)
               End Sub)
    End Sub

    ' Reset ends in Application.Restart, which would start the test host again. In a domain of its own,
    ' which has no entry assembly, Mono refuses the restart instead.
    <Fact>
    Public Sub ResetRestoresTheDefaultsDeletesTheTaskAndRestarts()
        Dim domain As AppDomain = AppDomain.CreateDomain("Reset", Nothing, AppDomain.CurrentDomain.SetupInformation)
        domain.DoCallBack(AddressOf ResetInThisDomain)
        Assert.Equal("Whew, that was a close one!", domain.GetData("closeOne"))
        Assert.Equal({"Are you ABSOLUTELY sure you want to reset? There is no way to undo this!",
                      "Are you ABSOLUTELY sure you want to reset? There is no way to undo this!",
                      "ChromeUpdate will now reset."}, domain.GetData("shown"))
        Assert.Equal("NotSupportedException: The method 'Restart' is not supported by this application type.", domain.GetData("failure"))
        ' The settings are back at their defaults, first run included, and the scheduled task is
        ' gone.
        Assert.Equal({"True", "C:\Program Files (x86)\Chromium", "NONE", "1970.01.01", "False"}, domain.GetData("after"))
    End Sub

    Private Shared Sub ResetInThisDomain()
        ' Building a SettingsTests here runs its constructor in this domain: its own install
        ' folder, task record and Ui, and this domain's settings set to the test defaults.
        Dim test As New SettingsTests
        Program.Settings.updateTime = "D.3/5/2026 7:08:09 AM"
        Program.Settings.lastUpdate = "2026.03.05"
        test.ui.Answers.Enqueue("Cancel")
        Try
            test.ui.Run(Sub()
                            Dim main = Program.MyProject.Forms.main
                            main.Show()
                            main.buttonSchedule.PerformClick()
                            Dim settings = Program.MyProject.Forms.settings
                            settings.buttonSave.PerformClick()
                            test.RecordedTask()
                            main.buttonAbout.PerformClick()
                            settings = Program.MyProject.Forms.settings
                            settings.tabContainerFirstRun.SelectedTab = settings.tabReset
                            settings.btnReset.PerformClick()
                            ' Set only when the label showed after the cancelled first reset, else
                            ' the check in the calling domain compares against Nothing.
                            If settings.lblCloseOne.Visible Then AppDomain.CurrentDomain.SetData("closeOne", settings.lblCloseOne.Text)
                            ' No answers are left, so the confirmation and the reset notice each
                            ' take their first button.
                            settings.btnReset.PerformClick()
                        End Sub)
        Catch ex As Exception
            ' Run rethrows a failure wrapped in a new exception, so the inner one is what Restart
            ' raised.
            AppDomain.CurrentDomain.SetData("failure", ex.InnerException.GetType().Name & ": " & ex.InnerException.Message)
        End Try
        ' The task's removal may finish after Run returns, so this waits up to ten seconds for the
        ' file to go.
        Ui.PumpUntil(Function() Not File.Exists(test.taskRecord), 10)
        ' Only strings and string arrays are stored, so the test's own domain can read them
        ' through GetData.
        AppDomain.CurrentDomain.SetData("shown", test.ui.Shown.ToArray())
        AppDomain.CurrentDomain.SetData("after", {Program.Settings.firstRun.ToString(), Program.Settings.chromiumInstallLocation,
                                                  Program.Settings.updateTime, Program.Settings.lastUpdate, File.Exists(test.taskRecord).ToString()})
    End Sub
End Class
