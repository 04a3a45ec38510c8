Imports System.IO
Imports System.Net
Imports System.Windows.Forms

''' <summary>
''' Runs a Chromium update as four stages: download a zip to the temp folder, back up the install
''' folder, extract the zip into it, then move the extracted files into place. A timer drives the
''' stages. Each time progUpdate reaches 100, it resets progUpdate, adds 25 to progTotal and calls
''' the stage matching the new total. A progTotal still in marquee style means the download is under
''' way. When the first command-line argument is "/S", failure, cancel and success exit the
''' application; otherwise the main form's buttons are re-enabled and this form closes.
''' </summary>
Public Class updater

    Private Sub doDownload()
        lblDownload.Visible = True
        Dim doDL As New WebClient
        ' Progress reaches progUpdate through backgroundTasks.client_ProgressChanged, and the
        ' timer only advances once progUpdate shows 100.
        AddHandler doDL.DownloadProgressChanged, AddressOf backgroundTasks.client_ProgressChanged
        AddHandler doDL.DownloadFileCompleted, AddressOf doDL_DownloadFileCompleted
        doDL.DownloadFileAsync(New Uri(My.Settings.downloadUrl), Path.Combine(Path.GetTempPath(), "chromium.zip"))
    End Sub

    ''' <summary>
    ''' On success it does nothing more than make sure progUpdate ends at 100, so the next timer
    ''' tick starts the backup.
    ''' </summary>
    Private Sub doDL_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error IsNot Nothing Then
            MsgBox("The download failed: " & e.Error.Message)
            ' In silent mode there is no main form to return to, so a failed download ends the
            ' application.
            If My.Application.CommandLineArgs.Count > 0 AndAlso My.Application.CommandLineArgs.Item(0) = "/S" Then
                main.Close()
                Application.Exit()
            Else
                main.buttonUpdateNow.Enabled = True
                main.buttonSettings.Enabled = True
                main.buttonSchedule.Enabled = True
                main.buttonAbout.Enabled = True
                main.Focus()
                Me.Close()
            End If
        ElseIf progTotal.Style = ProgressBarStyle.Marquee Then
            ' Still at the download step: a server that sends no length gives no progress to 100.
            progUpdate.Value = 100
        End If
    End Sub

    Private Sub doBackup()

        lblBackup.Visible = True
        ' Updating while the browser runs would touch files in use, so a running "chrome" process
        ' blocks the backup until the user closes it or cancels.
        Dim chromeRunning As Process() = Process.GetProcessesByName("chrome")
        If chromeRunning.Length > 0 Then
            If MsgBox("Chromium (or Chrome) is currently running. Please close all browser windows and hit OK, or else hit Cancel and update later.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Dim chromeRunningNow As Process() = Process.GetProcessesByName("chrome")
                If chromeRunningNow.Length > 0 Then
                    MsgBox("There are still " & chromeRunningNow.Length.ToString & " Chromium/Chrome processes. Please close them, then try to update again.")
                    main.buttonUpdateNow.Enabled = True
                    main.buttonSettings.Enabled = True
                    main.buttonSchedule.Enabled = True
                    main.buttonAbout.Enabled = True
                    main.Focus()
                    Me.Close()
                Else
                    ' Calling itself runs the process check again before the backup continues.
                    doBackup()
                End If
            Else
                main.buttonUpdateNow.Enabled = True
                main.buttonSettings.Enabled = True
                main.buttonSchedule.Enabled = True
                main.buttonAbout.Enabled = True
                main.Focus()
                Me.Close()
            End If
        Else
            Dim currentLoc = My.Settings.chromiumInstallLocation
            ' With an install location of "C:\Apps\Chromium", bakLocation is
            ' "C:\Apps\Chromium\bak" and bakLocationDir is the sibling "C:\Apps\bak".
            Dim bakLocation = My.Settings.chromiumInstallLocation & "\bak"
            Dim bakLocationDir = Path.Combine(Path.GetDirectoryName(currentLoc.TrimEnd("\"c)), "bak")
            progUpdate.Value = 25
            If Directory.Exists(currentLoc) Then
                If Directory.Exists(bakLocationDir) Then
                    ' Both earlier backup spots are cleared first so the rename and move below do
                    ' not collide with leftovers.
                    Directory.Delete(bakLocationDir, True)
                End If
                progUpdate.Value = 50
                If Directory.Exists(bakLocation) Then
                    Directory.Delete(bakLocation, True)
                End If
                ' The install folder becomes the sibling "bak". A fresh empty install folder is
                ' created, and the old files are moved inside it as its "bak" subfolder.
                FileIO.FileSystem.RenameDirectory(currentLoc, "bak")
                Directory.CreateDirectory(currentLoc)
                Directory.Move(bakLocationDir, currentLoc & "\bak")
                progUpdate.Value = 75
            Else
                ' With no existing install there is nothing to back up, so only the target folder
                ' is made.
                Directory.CreateDirectory(currentLoc)
            End If


            progUpdate.Value = 100

        End If
    End Sub

    Private Sub unZip()
        lblZip.Visible = True
        progUpdate.Style = ProgressBarStyle.Marquee

        Dim oApp As Shell32.Shell
        oApp = New Shell32.Shell
        Dim unzipLoc As Shell32.Folder
        ' Shell32 treats the zip file as a folder, so its items can be copied out like ordinary
        ' files.
        unzipLoc = oApp.NameSpace(My.Settings.chromiumInstallLocation)
        Dim unzipFile As Shell32.Folder
        unzipFile = oApp.NameSpace(Path.Combine(Path.GetTempPath(), "chromium.zip"))
        ' Option 4 hides the shell's progress dialog.
        unzipLoc.CopyHere(unzipFile.Items, 4)

        progUpdate.Style = ProgressBarStyle.Blocks
        progUpdate.Value = 100

    End Sub

    Private Sub fileInstall()
        lblMove.Visible = True
        progUpdate.Style = ProgressBarStyle.Marquee
        ' The archive unpacks into a "chrome-win32" subfolder. Its contents are moved up into the
        ' install location, and the emptied folder is deleted.
        backgroundTasks.recursiveMove(My.Settings.chromiumInstallLocation & "\chrome-win32", My.Settings.chromiumInstallLocation)
        Directory.Delete(My.Settings.chromiumInstallLocation & "\chrome-win32", True)
        progUpdate.Style = ProgressBarStyle.Blocks
        progUpdate.Value = 100
    End Sub

    Private Sub updater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        doDownload()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If MsgBox("Are you sure you wish to cancel?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If My.Application.CommandLineArgs.Count > 0 AndAlso My.Application.CommandLineArgs.Item(0) = "/S" Then
                main.Close()
                Application.Exit()
            Else
                main.buttonUpdateNow.Enabled = True
                main.buttonSettings.Enabled = True
                main.buttonSchedule.Enabled = True
                main.buttonAbout.Enabled = True
                main.Focus()
                Me.Close()
            End If

        End If
    End Sub

    Private Sub tmrProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProgress.Tick
        If My.Application.CommandLineArgs.Count > 0 Then
            If My.Application.CommandLineArgs.Item(0) = "/S" Then
                ' Silent mode keeps the main form hidden on every tick.
                main.Visible = False
            End If
        End If

        ' Example: once the download sets 100, progTotal goes from marquee to 0 and then 25,
        ' starting the backup. The backup's 100 gives 50 for the unzip, the unzip's 100 gives 75
        ' for the install, and the install's 100 gives 100 to finish.
        If progUpdate.Value = 100 Then

            ' Resetting progTotal to 0 on the first pass makes the +25 below land exactly on 25.
            If progTotal.Style = ProgressBarStyle.Marquee Then
                progTotal.Style = ProgressBarStyle.Blocks
                progTotal.Value = 0
            End If
            progUpdate.Value = 0
            progTotal.Value += 25
            If progTotal.Value = 25 Then
                ' Cancel is disabled from the backup onward, because later stages have already
                ' changed the install folder.
                btnCancel.Enabled = False
                doBackup()
            ElseIf progTotal.Value = 50 Then
                unZip()
            ElseIf progTotal.Value = 75 Then
                fileInstall()
            ElseIf progTotal.Value = 100 Then
                MsgBox("Chromium successfully updated.")
                ' In silent mode the application exits here, and the restore steps below are
                ' skipped.
                If My.Application.CommandLineArgs.Count > 0 Then
                    If My.Application.CommandLineArgs.Item(0) = "/S" Then
                        main.Close()
                        Application.Exit()
                    End If
                End If
                main.buttonUpdateNow.Enabled = True
                main.buttonSettings.Enabled = True
                main.buttonSchedule.Enabled = True
                main.buttonAbout.Enabled = True
                ' The date is stored as year.month.day, for example "2024.03.09".
                My.Settings.lastUpdate = Date.Now.ToString("yyyy.MM.dd")
                main.lastUpdate.Text = "Last update: Just now"
                main.Focus()
                Me.Close()
            End If

        End If
    End Sub
End Class
