' Helpers shared by the settings, updater and main forms. saveSettings stores the install folder
' and update schedule, creates or deletes a Windows scheduled task that reruns this executable
' with /S, and then either shows updater (if the folder is missing) or enables main's buttons and
' clears firstRun. client_ProgressChanged maps download progress onto updater's progress bar, and
' recursiveMove moves a directory tree one file at a time.
Imports System.IO
Imports System.Net
Module backgroundTasks

    Function is64BitWindows()

        ' An identifier for the first processor that contains "x86" counts as 32-bit, and any
        ' other identifier counts as 64-bit.
        If Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Hardware\Description\System\CentralProcessor\0").GetValue("Identifier").ToString.Contains("x86") Then
            Return False
        Else
            Return True
        End If

    End Function

    Sub saveSettings()

        settings.progressFirstRun.Value = 100

        My.Settings.chromiumInstallLocation = settings.textBoxDirectory.Text

        If settings.checkBoxSchedule.Checked = True Then

            ' If the selected index is outside 0–2, no task is created and "NONE" is still stored.
            Dim updateTime As String = "NONE"
            Dim thisAppPath As String = Application.ExecutablePath

            If settings.cmbUpdateFreq.SelectedIndex = 0 Then ' User wants daily automatic updates

                ' The stored value is D, W or M plus the full time text, with ".date" added for
                ' weekly and monthly; schtasks only gets HH:mm, e.g. 07:30.
                updateTime = "D." & settings.dtPickerTime.Value.ToString
                ' /F overwrites any task with this name, so changing the frequency replaces the
                ' task instead of adding another.
                Process.Start("schtasks", "/Create /TN ChromiumUpdateSchedule /TR " & ControlChars.Quote & thisAppPath & " /S" & ControlChars.Quote & " /SC DAILY /ST " & settings.dtPickerTime.Value.ToString("HH:mm") & " /F")

            ElseIf settings.cmbUpdateFreq.SelectedIndex = 1 Then ' User wants weekly automatic updates

                updateTime = "W." & settings.dtPickerTime.Value.ToString & "." & settings.dtPickerDay.Value.ToString

                ' The weekday is the picker's abbreviated day name in the current culture,
                ' uppercased, e.g. MON.
                Process.Start("schtasks", "/Create /TN ChromiumUpdateSchedule /TR " & ControlChars.Quote & thisAppPath & " /S" & ControlChars.Quote & " /SC WEEKLY /D " & settings.dtPickerDay.Value.ToString("ddd").ToUpper & " /ST " & settings.dtPickerTime.Value.ToString("HH:mm") & " /F")

            ElseIf settings.cmbUpdateFreq.SelectedIndex = 2 Then ' User wants monthly automatic updates

                updateTime = "M." & settings.dtPickerTime.Value.ToString & "." & settings.dtPickerDOM.Value.ToString

                ' The day of the month is sent as two digits, e.g. 05.
                Process.Start("schtasks", "/Create /TN ChromiumUpdateSchedule /TR " & ControlChars.Quote & thisAppPath & " /S" & ControlChars.Quote & " /SC MONTHLY /D " & settings.dtPickerDOM.Value.ToString("dd") & " /ST " & settings.dtPickerTime.Value.ToString("HH:mm") & " /F")

            End If

            My.Settings.updateTime = updateTime

        Else

            My.Settings.updateTime = "NONE"
            Process.Start("schtasks", "/Delete /TN ChromiumUpdateSchedule /F")

        End If

        ' Check if install directory is valid.

        If Not System.IO.Directory.Exists(My.Settings.chromiumInstallLocation) Then

            ' When the folder is missing, main's buttons stay as they are and firstRun is not
            ' cleared.
            updater.Show()
            settings.Close()

        Else ' Otherwise, continue.

            main.buttonUpdateNow.Enabled = True
            main.buttonSettings.Enabled = True
            main.buttonSchedule.Enabled = True
            main.buttonAbout.Enabled = True

            My.Settings.firstRun = False

            settings.Close()

        End If

    End Sub

    Sub client_ProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)

        ' Find percentage downloaded.

        Dim bytesIn As Double = e.BytesReceived
        Dim totalBytes As Double = e.TotalBytesToReceive
        ' -1 when the server sends no length; the finished download then completes the step.
        If totalBytes < 0 Then Exit Sub
        ' For example, 512 of 2048 bytes gives 25, which is truncated for the bar.
        Dim percentage As Double = bytesIn / totalBytes * 100

        ' Update the progress bar.

        updater.progUpdate.Value = CInt(Math.Truncate(percentage))

    End Sub

    ''' <summary>
    ''' File.Move throws if a target file already exists; the emptied source folders are left in
    ''' place.
    ''' </summary>
    Sub recursiveMove(ByVal fromDir As String, ByVal toDir As String)

        If Not System.IO.Directory.Exists(toDir) Then
            System.IO.Directory.CreateDirectory(toDir)
        End If

        Dim files() As String = System.IO.Directory.GetFiles(fromDir)

        Dim str As String

        For Each str In files
            ' The part after fromDir, e.g. "C:\a\b.txt" under "C:\a" gives "\b.txt", is appended to
            ' toDir.
            System.IO.File.Move(str, toDir & str.Substring(fromDir.Length))
        Next

        Dim subdirs() As String = System.IO.Directory.GetDirectories(fromDir)

        Dim dr As String

        For Each dr In subdirs
            ' Subfolders map to target paths with the same suffix rule, one recursion level per
            ' tree level.
            recursiveMove(dr, toDir & dr.Substring(fromDir.Length))
        Next

    End Sub

End Module
