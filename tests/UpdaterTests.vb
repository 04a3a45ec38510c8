''' <summary>
''' Runs the update through the main window against a local download server that zips the build
''' folder under stubs on each request, and checks the install left behind: the new build's files in
''' the install folder, the old files moved into its bak subfolder, and the message boxes shown.
''' Each instance starts its own server on a free port, points downloadUrl at it and seeds the
''' install folder with one old file; Dispose stops the server.
''' </summary>
Public Class UpdaterTests
    Implements IDisposable

    Private ReadOnly installFolder As String = Path.Combine(Path.GetTempPath(), "ChromiumUpdateTests", Guid.NewGuid().ToString(), "Chromium")
    Private ReadOnly server As HttpListener
    Private ReadOnly ui As New Ui

    Public Sub New()
        ' Binding to port 0 lets the system pick a free port, which is read back and released for
        ' the download server to take.
        Dim freePort As New TcpListener(IPAddress.Loopback, 0)
        freePort.Start()
        Dim port As Integer = CType(freePort.LocalEndpoint, IPEndPoint).Port
        freePort.Stop()
        ' The build folder is found four levels above the test output directory.
        server = DownloadServer.Start(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "DownloadServer", "build"))
        Program.Settings("downloadUrl") = "http://127.0.0.1:" & port & "/dl/Win"
        Directory.CreateDirectory(installFolder)
        File.WriteAllText(Path.Combine(installFolder, "old.txt"), "old build")
        Program.Settings.firstRun = False
        Program.Settings.chromiumInstallLocation = installFolder
        Program.Settings.lastUpdate = "1970.01.01"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
    End Sub

    ''' <summary>
    ''' Passes only when the update ran to the end: the zip's chrome-win32 top folder was emptied
    ''' into the install folder rather than left inside it, and the success message was shown.
    ''' </summary>
    Private Sub AssertInstalled(Optional ByVal installFolder As String = Nothing)
        installFolder = If(installFolder, Me.installFolder)
        Assert.True(File.Exists(Path.Combine(installFolder, "chrome.exe")))
        Assert.True(File.Exists(Path.Combine(installFolder, "locales", "en-US.pak")))
        Assert.True(File.Exists(Path.Combine(installFolder, "bak", "old.txt")))
        Assert.False(File.Exists(Path.Combine(installFolder, "old.txt")))
        Assert.False(Directory.Exists(Path.Combine(installFolder, "chrome-win32")))
        Assert.Contains("Chromium successfully updated.", ui.Shown)
    End Sub

    ' The old install is backed up beside it whatever the folder's name.
    <Theory>
    <InlineData("Chromium")>
    <InlineData("Chrome")>
    Public Sub UpdateNowInstallsTheNewBuild(ByVal folderName As String)
        Dim folder As String = Path.Combine(Path.GetDirectoryName(installFolder), folderName)
        ' In the Chrome case the install folder is renamed first, so the backup cannot rely on the
        ' Chromium name.
        If folder <> installFolder Then Directory.Move(installFolder, folder)
        Program.Settings.chromiumInstallLocation = folder
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   main.buttonUpdateNow.PerformClick()
                   Assert.False(main.buttonSettings.Enabled)
                   Assert.True(Ui.PumpUntil(Function() main.lastUpdate.Text = "Last update: Just now"))
                   Assert.True(main.buttonUpdateNow.Enabled AndAlso main.buttonSettings.Enabled)
               End Sub)
        AssertInstalled(folder)
        ' lastUpdate records today as year.month.day.
        Assert.Equal(Date.Now.ToString("yyyy.MM.dd"), Program.Settings.lastUpdate)
    End Sub

    <Fact>
    Public Sub UpdateNowWhoseDownloadFailsSaysSoAndGivesTheMainWindowBack()
        ' Any path other than /dl/Win gets a 404 from the server, so the download fails.
        Program.Settings("downloadUrl") &= "Missing"
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   main.buttonUpdateNow.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() main.buttonUpdateNow.Enabled AndAlso main.buttonAbout.Enabled, 10))
                   Assert.False(Application.OpenForms.OfType(Of updater).Any())
               End Sub)
        ' The failure's message is shown in a single box, with no success message.
        Assert.Equal({"The download failed: The remote server returned an error: (404) Not Found."}, ui.Shown)
        ' The old build stays in place.
        Assert.True(File.Exists(Path.Combine(installFolder, "old.txt")))
    End Sub

    <Fact>
    Public Sub BackgroundUpdateKeepsTheMainWindowHiddenAndExits()
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   Application.DoEvents()
                   Assert.False(main.Visible)
                   ' With /S the program updates without showing the main window and then disposes
                   ' it itself.
                   Assert.True(Ui.PumpUntil(Function() main.IsDisposed))
               End Sub, "/S")
        AssertInstalled()
    End Sub

    <Fact>
    Public Sub UpdateNowWithoutInstallFolderWarnsAndStartsNoUpdater()
        Program.Settings.chromiumInstallLocation = installFolder & "Missing"
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   main.buttonUpdateNow.PerformClick()
                   ' Waits up to five seconds for the second warning; the count is asserted after
                   ' Run, once any further box would have been shown.
                   Ui.PumpUntil(Function() ui.Shown.Count = 2, 5)
                   Assert.False(Application.OpenForms.OfType(Of updater).Any())
               End Sub)
        Assert.Equal(2, ui.Shown.Count)
        Assert.All(ui.Shown, Sub(text) Assert.StartsWith("Chromium Updater did not detect an active Chromium installation", text))
    End Sub

    <Fact>
    Public Sub CancelBeforeTheBackupGivesTheMainWindowBack()
        ui.Answers.Enqueue("Yes")
        ui.Run(Sub()
                   Dim main = Program.MyProject.Forms.main
                   main.Show()
                   main.buttonUpdateNow.PerformClick()
                   Dim updater = Program.MyProject.Forms.updater
                   ' Cancelling asks for confirmation, answered Yes, and closes the updater.
                   updater.btnCancel.PerformClick()
                   Assert.True(updater.IsDisposed)
                   Assert.True(main.buttonUpdateNow.Enabled AndAlso main.buttonAbout.Enabled)
               End Sub)
        Assert.Equal({"Are you sure you wish to cancel?"}, ui.Shown)
        Assert.True(File.Exists(Path.Combine(installFolder, "old.txt")))
    End Sub
End Class
