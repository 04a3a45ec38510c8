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
                   main = Program.MyProject.Forms.main
                   main.Show()
                   Assert.Equal("Last update: 07-03-2026", main.lastUpdate.Text)
               End Sub)
        Assert.Empty(ui.Shown)
    End Sub
End Class
