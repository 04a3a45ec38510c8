''' <summary>
''' Checks the labels the main window fills in when shown, and that settings saved at their defaults
''' read back as those defaults after a restart. Each MainTests instance points the program at its
''' own empty install folder under the temp path, with first-run setup and scheduling off, and runs
''' its body on the UI thread through Ui.
''' </summary>
Public Class MainTests
    Private ReadOnly installFolder As String = Path.Combine(Path.GetTempPath(), "ChromiumUpdateTests", Guid.NewGuid().ToString(), "Chromium")

    Public Sub New()
        Directory.CreateDirectory(installFolder)
        Program.Settings.firstRun = False
        Program.Settings.chromiumInstallLocation = installFolder
        Program.Settings.updateTime = "NONE"
    End Sub

    <Fact>
    Public Sub StartShowsArchitectureAndLastUpdate()
        Dim ui As New Ui
        ui.Run(Sub()
                   Program.Settings.lastUpdate = "1970.01.01"
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   Assert.Equal(If(Environment.Is64BitOperatingSystem, "x64", "x86"), main.winVer.Text)
                   Assert.Equal("Last update: Never", main.lastUpdate.Text)
                   main.Close()

                   Program.Settings.lastUpdate = "2026.03.07"
                   ' Close disposed the first window, so My.Forms hands out a new one that reads
                   ' lastUpdate again; the stored year.month.day comes out as day-month-year.
                   main = Program.MyProject.Forms.main
                   main.Show()
                   Assert.Equal("Last update: 07-03-2026", main.lastUpdate.Text)
               End Sub)
        ' Neither showing may open a message box.
        Assert.Empty(ui.Shown)
    End Sub
End Class

Public Class SettingsStoreTests
    ' The program saves its settings when it exits (SaveMySettingsOnExit) and loads them at its next
    ' start. In a domain of its own, with XDG_DATA_HOME new, the settings start from an empty store.
    <Fact>
    Public Sub SettingsLeftAtTheirDefaultsKeepThemAcrossARestart()
        Dim domain As AppDomain = AppDomain.CreateDomain("Store", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Dim dataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), "ChromiumUpdateTests", Guid.NewGuid().ToString()))
        Try
            domain.DoCallBack(AddressOf SaveAndLoadInThisDomain)
        Finally
            ' Environment variables belong to the whole process, so the old value goes back.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataHome)
        End Try
        ' Only firstRun was changed; the two untouched values must come back as their defaults,
        ' not as empty strings.
        Assert.Equal({"False", "1970.01.01", "NONE"}, domain.GetData("loaded"))
    End Sub

    Private Shared Sub SaveAndLoadInThisDomain()
        Program.Settings.firstRun = False
        Program.Settings.Save()
        Dim restarted As New Program.MySettings
        AppDomain.CurrentDomain.SetData("loaded", {restarted.firstRun.ToString(), restarted.lastUpdate, restarted.updateTime})
    End Sub
End Class
