Imports System.IO

Public Class main
  ' Show options window
  Private Sub showOptions(ByVal tab As String)
    settings.Show()
    settings.Height = 226
    settings.Text = "Settings"
    ' We want to check if the other tabs aren't attached to the tab container if we're showing the Options window again
    If (settings.tabContainerHidden.TabPages.Item("tabPage2") IsNot Nothing) Then
      settings.tabContainerFirstRun.TabPages.Add(settings.tabContainerHidden.TabPages.Item("tabPage2"))
    End If
    If (settings.tabContainerHidden.TabPages.Item("tabAbout") IsNot Nothing) Then
      settings.tabContainerFirstRun.TabPages.Add(settings.tabContainerHidden.TabPages.Item("tabAbout"))
    End If
    If (settings.tabContainerHidden.TabPages.Item("tabReset") IsNot Nothing) Then
      settings.tabContainerFirstRun.TabPages.Add(settings.tabContainerHidden.TabPages.Item("tabReset"))
    End If
    ' Any other tab value leaves the current selection unchanged.
    If tab = "dir" Then
      settings.tabContainerFirstRun.SelectedTab = settings.tabPage1
    ElseIf tab = "schedule" Then
      settings.tabContainerFirstRun.SelectedTab = settings.tabPage2
    ElseIf tab = "about" Then
      settings.tabContainerFirstRun.SelectedTab = settings.tabAbout
    End If
    ' Save and the cancel buttons turn the first-run wizard into a plain settings dialog.
    settings.buttonNext.Text = "Save"
    settings.btnCancel0.Visible = True
    settings.btnCancel1.Visible = True

    buttonUpdateNow.Enabled = False
  End Sub
  Private Sub buttonAbout_Click(sender As Object, e As EventArgs) Handles buttonAbout.Click
    showOptions("about")
  End Sub

  ' Load the state of the program upon main window showing
  Private Sub main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    ' Fire if we're receiving a startup switch (most likely from system startup)
    If My.Application.CommandLineArgs.Count > 0 Then
      ' Fire if the startup switch is /S, which means run in background mode
      If My.Application.CommandLineArgs.Item(0) = "/S" Then
        ' Only the first argument is checked. Any other argument skips all setup below and leaves
        ' the labels at their designer text.
        updater.Show()
        ' The form is shown once Load returns, so it is hidden after that.
        BeginInvoke(New MethodInvoker(AddressOf Hide))
      End If
      ' Otherwise, present the user with a primary window
    Else
      If My.Settings.firstRun = True AndAlso backgroundTasks.is64BitWindows() = False Then
        ' The default path is under Program Files (x86), which 32-bit Windows lacks.
        My.Settings.chromiumInstallLocation = "C:\Program Files\Chromium"
      End If
      If Directory.Exists(My.Settings.chromiumInstallLocation) Then

      Else
        ' If the user is a first-time user or does not have Chromium installed, let him specify his install path.
        MsgBox("Chromium Updater did not detect an active Chromium installation in the default location. Please specify the location of your existing Chromium install, if any, or the location you wish Chromium to be installed to.", MsgBoxStyle.Exclamation, "Not found")
      End If

      If My.Settings.firstRun = True Then
        ' All buttons stay disabled until the first-run settings are handled.
        settings.Show()
        buttonUpdateNow.Enabled = False
        buttonSettings.Enabled = False
        buttonSchedule.Enabled = False
        buttonAbout.Enabled = False
      End If

      If backgroundTasks.is64BitWindows() = True Then
        winVer.Text = "x64"
      Else
        winVer.Text = "x86"
      End If
      ' This is the settings default and means no update has run.
      If My.Settings.lastUpdate = "1970.01.01" Then
        lastUpdate.Text = "Last update: Never"
      Else
        Dim parts() As String = Split(My.Settings.lastUpdate, ".")
        ' The stored value is yyyy.mm.dd and is shown as dd-mm-yyyy. A value with fewer than three
        ' parts throws here.
        lastUpdate.Text = "Last update: " & parts(2) & "-" & parts(1) & "-" & parts(0)
      End If
      End If
  End Sub

  Private Sub buttonSettings_Click(sender As Object, e As EventArgs) Handles buttonSettings.Click
    showOptions("dir")
  End Sub

  Private Sub buttonSchedule_Click(sender As Object, e As EventArgs) Handles buttonSchedule.Click
    showOptions("schedule")
  End Sub

  Private Sub buttonUpdateNow_Click(sender As Object, e As EventArgs) Handles buttonUpdateNow.Click
    If Directory.Exists(My.Settings.chromiumInstallLocation) Then
      buttonUpdateNow.Enabled = False
      buttonSettings.Enabled = False
      buttonSchedule.Enabled = False
      buttonAbout.Enabled = False
      updater.Show()
    Else
      ' If the user is a first-time user or does not have Chromium installed, let him specify his install path.
      MsgBox("Chromium Updater did not detect an active Chromium installation in the default location. Please specify the location of your existing Chromium install, if any, or the location you wish Chromium to be installed to.", MsgBoxStyle.Exclamation, "Not found")
    End If
  End Sub
End Class
