' Drives a settings form that walks a first run through choosing an install folder and an update
' schedule, and later reloads those choices from saved settings. The schedule is stored as one
' dot-separated string: either NONE, or a frequency letter (D, W or M) followed by date-time
' fields that are parsed back into the pickers. Confirming a folder moves the hidden scheduling
' tab into view. Choosing a frequency shows the matching pickers, and saving is handed to
' backgroundTasks.saveSettings. A reset restores defaults, deletes the scheduled task and restarts
' the application.
Imports System.IO

''' <summary>
''' Contains the form that the user will see to setup ChromiumUpdate, as well as the About and Reset tabs.
''' </summary>
Public Class settings

    ''' <summary>
    ''' Rebuilds the schedule controls from the stored string. For example,
    ''' "W.&lt;time&gt;.&lt;day&gt;" selects index 1, puts field 1 into the time picker and puts
    ''' field 2 into the day picker. Daily reads only field 1. Each field must match "M/d/yyyy
    ''' h:mm:ss tt" exactly, or ParseExact throws. Any other leading value leaves the controls as
    ''' they are.
    ''' </summary>
    Private Sub loadScheduleSettings()
        Dim strSplit() As String = Split(My.Settings.updateTime, ".")

        If strSplit(0) = "NONE" Then                                     'Uncheck the checkbox
            checkBoxSchedule.Checked = True                              'Force CheckedChanged, otherwise fields will still be enabled
            checkBoxSchedule.Checked = False
        ElseIf strSplit(0) = "D" Then
            ' Setting SelectedIndex raises cmbUpdateFreq_SelectedIndexChanged, which shows the
            ' matching pickers and sets the progress bar to 75.
            cmbUpdateFreq.SelectedIndex = 0
            dtPickerTime.Value = Date.ParseExact(strSplit(1), "M/d/yyyy h:mm:ss tt", Nothing)
        ElseIf strSplit(0) = "W" Then
            cmbUpdateFreq.SelectedIndex = 1
            dtPickerTime.Value = Date.ParseExact(strSplit(1), "M/d/yyyy h:mm:ss tt", Nothing)
            dtPickerDay.Value = Date.ParseExact(strSplit(2), "M/d/yyyy h:mm:ss tt", Nothing)
        ElseIf strSplit(0) = "M" Then
            cmbUpdateFreq.SelectedIndex = 2
            dtPickerTime.Value = Date.ParseExact(strSplit(1), "M/d/yyyy h:mm:ss tt", Nothing)
            dtPickerDOM.Value = Date.ParseExact(strSplit(2), "M/d/yyyy h:mm:ss tt", Nothing)
        End If
    End Sub

    Private Sub settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        ' The bar starts at 25 here. The folder step moves it to 50, and choosing a frequency
        ' moves it to 75.
        progressFirstRun.Value = 25
        textBoxDirectory.Text = My.Settings.chromiumInstallLocation

        ' Only a returning user gets the schedule and version text filled in. On first run the
        ' form keeps its designer defaults, apart from the directory box.
        If My.Settings.firstRun = False Then
            textBoxDirectory.Text = My.Settings.chromiumInstallLocation
            loadScheduleSettings()
            aboutTitle.Text = "ChromiumUpdate v" & My.Application.Info.Version.ToString
        End If
    End Sub

    Private Sub buttonDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonDirectory.Click
        Dim Dbox As New FolderBrowserDialog                      'Open a FolderBrowserDialog for the user to choose an install location

        Dbox.RootFolder = Environment.SpecialFolder.MyComputer
        ' The dialog opens at the folder above the install folder. For example,
        ' "C:\Program Files (x86)\Chromium" opens at "C:\Program Files (x86)".
        Dbox.SelectedPath = Path.GetDirectoryName(My.Settings.chromiumInstallLocation.TrimEnd("\"c))
        Dbox.Description = "Please select the install directory."

        If Dbox.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A drive root such as "D:\" already ends in a backslash, so only the fixed subfolder
            ' name is appended to it. "D:\Apps" instead gets a backslash and then that name.
            If Dbox.SelectedPath.EndsWith("\") Then
                textBoxDirectory.Text = Dbox.SelectedPath & "Chromium"
            Else
                textBoxDirectory.Text = Dbox.SelectedPath & "\" & "Chromium"
            End If

            If progressFirstRun.Value < 25 Then
                progressFirstRun.Value = 12
            End If
        End If
    End Sub

    Private Sub buttonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonNext.Click
        If buttonNext.Text = "Next »" Then                                              'This button used to have more uses, can't be bothered to change the syntax.
            Dim setDirectory As Boolean = False

            ' Either an existing folder or a Yes answer stores the path and unlocks the scheduling
            ' step. No leaves the setting unchanged and keeps the user on this tab.
            If Not Directory.Exists(textBoxDirectory.Text) Then
                If MsgBox("Your selected directory does not exist. Should I create it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    My.Settings.chromiumInstallLocation = textBoxDirectory.Text
                    setDirectory = True
                Else
                    MsgBox("Please select another install location, then.", MsgBoxStyle.Information)
                End If
            Else
                My.Settings.chromiumInstallLocation = textBoxDirectory.Text
                setDirectory = True
            End If

            If setDirectory = True Then
                ' The scheduling page is fetched from the hidden tab container by its key and
                ' moved into the visible one. Next is disabled straight afterwards, so this move
                ' can only happen once.
                tabContainerFirstRun.TabPages.Add(tabContainerHidden.TabPages("tabPage2"))     'Make the scheduling changes visible
                tabContainerFirstRun.SelectedTab = tabPage2
                buttonNext.Enabled = False                                                  'Only need it once.
                progressFirstRun.Value = 50
                ' Selecting Weekly raises SelectedIndexChanged, which shows the time and day
                ' pickers and immediately lifts the bar from 50 to 75.
                cmbUpdateFreq.SelectedIndex = 1                                             'Choose weekly as default update frequency
            End If

        ElseIf buttonNext.Text = "Save" Then                                                'See comment
            backgroundTasks.saveSettings()
        End If
    End Sub

    Private Sub checkBoxSchedule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxSchedule.CheckedChanged
        If checkBoxSchedule.Checked Then                                                    'If checkbox is selected, enable the field
            boxUpdateSettings.Enabled = True
        Else
            boxUpdateSettings.Enabled = False
            cmbUpdateFreq.Text = Nothing                                                    'Reset the value

            ' Every schedule picker and label is hidden, so no frequency layout stays visible
            ' while the group is disabled.
            lblAt.Visible = False                                                           'Inelegant, but functional.
            dtPickerTime.Visible = False
            lblOn.Visible = False
            dtPickerDay.Visible = False
            dtPickerDOM.Visible = False
        End If
    End Sub

    Private Sub linkLicense_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLicense.LinkClicked
        System.Diagnostics.Process.Start("http://opensource.org/licenses/Apache-2.0")
    End Sub
    Private Sub linkSF_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSF.LinkClicked
        System.Diagnostics.Process.Start("https://chromiumupdate.example/")
    End Sub
    Private Sub buttonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSave.Click
        backgroundTasks.saveSettings()
    End Sub

    Private Sub cmbUpdateFreq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUpdateFreq.SelectedIndexChanged
        ' This branches on the displayed text, so the items must read exactly "Daily", "Weekly"
        ' and "Monthly". Any other text leaves visibility unchanged but still sets the bar to 75.
        If cmbUpdateFreq.Text = "Daily" Then
            lblAt.Visible = True
            dtPickerTime.Visible = True
            lblOn.Visible = False
            dtPickerDay.Visible = False
            dtPickerDOM.Visible = False
        ElseIf cmbUpdateFreq.Text = "Weekly" Then
            lblAt.Visible = True
            dtPickerTime.Visible = True
            lblOn.Visible = True
            dtPickerDay.Visible = True
            dtPickerDOM.Visible = False
        ElseIf cmbUpdateFreq.Text = "Monthly" Then
            lblAt.Visible = True
            dtPickerTime.Visible = True
            lblOn.Visible = True
            dtPickerDay.Visible = False
            dtPickerDOM.Visible = True
        End If

        progressFirstRun.Value = 75
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        If MsgBox("Are you ABSOLUTELY sure you want to reset? There is no way to undo this!", MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then
            MsgBox("ChromeUpdate will now reset.")

            ' These defaults make the next launch run the first-run path again, with no schedule
            ' and the default install folder.
            My.Settings.firstRun = True
            My.Settings.chromiumInstallLocation = "C:\Program Files (x86)\Chromium"
            My.Settings.updateTime = "NONE"
            My.Settings.lastUpdate = "1970.01.01"                       'I'm fairly certain downloads didn't exist this far back.

            ' Removes the scheduled task by name, with /F to skip its confirmation prompt. The
            ' process is started without waiting for it to finish, and the application then
            ' restarts.
            System.Diagnostics.Process.Start("schtasks", "/Delete /TN ChromiumUpdateSchedule /F")
            Application.Restart()
        Else
            ' Cancelling changes no settings and only reveals a label on the form.
            lblCloseOne.Visible = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel0.Click, btnCancel1.Click
        'This works fine if the user is not in firstRun
        main.buttonUpdateNow.Enabled = True
        ' Re-enables the main form's update button and returns focus to the main form before this
        ' form closes.
        main.Focus()
        Me.Close()
    End Sub

End Class
