<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabContainerFirstRun = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.labelInstallExplanation = New System.Windows.Forms.Label()
        Me.btnCancel0 = New System.Windows.Forms.Button()
        Me.buttonNext = New System.Windows.Forms.Button()
        Me.labelDirectory = New System.Windows.Forms.Label()
        Me.buttonDirectory = New System.Windows.Forms.Button()
        Me.textBoxDirectory = New System.Windows.Forms.TextBox()
        Me.tabContainerHidden = New System.Windows.Forms.TabControl()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.buttonSave = New System.Windows.Forms.Button()
        Me.btnCancel1 = New System.Windows.Forms.Button()
        Me.boxUpdateSettings = New System.Windows.Forms.GroupBox()
        Me.dtPickerDOM = New System.Windows.Forms.DateTimePicker()
        Me.dtPickerDay = New System.Windows.Forms.DateTimePicker()
        Me.lblOn = New System.Windows.Forms.Label()
        Me.dtPickerTime = New System.Windows.Forms.DateTimePicker()
        Me.lblAt = New System.Windows.Forms.Label()
        Me.cmbUpdateFreq = New System.Windows.Forms.ComboBox()
        Me.checkBoxSchedule = New System.Windows.Forms.CheckBox()
        Me.tabAbout = New System.Windows.Forms.TabPage()
        Me.linkLicense = New System.Windows.Forms.LinkLabel()
        Me.aboutText = New System.Windows.Forms.Label()
        Me.aboutTitle = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tabReset = New System.Windows.Forms.TabPage()
        Me.lblCloseOne = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.progressFirstRun = New System.Windows.Forms.ProgressBar()
        Me.linkSF = New System.Windows.Forms.LinkLabel()
        Me.tabContainerFirstRun.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.tabContainerHidden.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.boxUpdateSettings.SuspendLayout()
        Me.tabAbout.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabReset.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabContainerFirstRun
        '
        Me.tabContainerFirstRun.Controls.Add(Me.tabPage1)
        Me.tabContainerFirstRun.Location = New System.Drawing.Point(12, 12)
        Me.tabContainerFirstRun.Name = "tabContainerFirstRun"
        Me.tabContainerFirstRun.SelectedIndex = 0
        Me.tabContainerFirstRun.Size = New System.Drawing.Size(500, 174)
        Me.tabContainerFirstRun.TabIndex = 0
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.labelInstallExplanation)
        Me.tabPage1.Controls.Add(Me.btnCancel0)
        Me.tabPage1.Controls.Add(Me.buttonNext)
        Me.tabPage1.Controls.Add(Me.labelDirectory)
        Me.tabPage1.Controls.Add(Me.buttonDirectory)
        Me.tabPage1.Controls.Add(Me.textBoxDirectory)
        Me.tabPage1.Location = New System.Drawing.Point(4, 22)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Size = New System.Drawing.Size(492, 148)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "Directory"
        Me.tabPage1.UseVisualStyleBackColor = True
        '
        'labelInstallExplanation
        '
        Me.labelInstallExplanation.AutoSize = True
        Me.labelInstallExplanation.Location = New System.Drawing.Point(12, 50)
        Me.labelInstallExplanation.Name = "labelInstallExplanation"
        Me.labelInstallExplanation.Size = New System.Drawing.Size(468, 26)
        Me.labelInstallExplanation.TabIndex = 9
        Me.labelInstallExplanation.Text = "Please select the location Chromium is installed (or where you would like Chromi" & _
            "um to be installed)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnCancel0
        '
        Me.btnCancel0.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel0.Location = New System.Drawing.Point(204, 102)
        Me.btnCancel0.Name = "btnCancel0"
        Me.btnCancel0.Size = New System.Drawing.Size(138, 42)
        Me.btnCancel0.TabIndex = 3
        Me.btnCancel0.Text = "Cancel"
        Me.btnCancel0.UseVisualStyleBackColor = True
        Me.btnCancel0.Visible = False
        '
        'buttonNext
        '
        Me.buttonNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonNext.Location = New System.Drawing.Point(348, 102)
        Me.buttonNext.Name = "buttonNext"
        Me.buttonNext.Size = New System.Drawing.Size(138, 42)
        Me.buttonNext.TabIndex = 3
        Me.buttonNext.Text = "Next »"
        Me.buttonNext.UseVisualStyleBackColor = True
        '
        'labelDirectory
        '
        Me.labelDirectory.AutoSize = True
        Me.labelDirectory.Location = New System.Drawing.Point(6, 21)
        Me.labelDirectory.Name = "labelDirectory"
        Me.labelDirectory.Size = New System.Drawing.Size(79, 13)
        Me.labelDirectory.TabIndex = 2
        Me.labelDirectory.Text = "Install Directory"
        '
        'buttonDirectory
        '
        Me.buttonDirectory.Location = New System.Drawing.Point(455, 16)
        Me.buttonDirectory.Name = "buttonDirectory"
        Me.buttonDirectory.Size = New System.Drawing.Size(31, 23)
        Me.buttonDirectory.TabIndex = 2
        Me.buttonDirectory.Text = "..."
        Me.buttonDirectory.UseVisualStyleBackColor = True
        '
        'textBoxDirectory
        '
        Me.textBoxDirectory.Location = New System.Drawing.Point(91, 18)
        Me.textBoxDirectory.Name = "textBoxDirectory"
        Me.textBoxDirectory.ReadOnly = True
        Me.textBoxDirectory.Size = New System.Drawing.Size(358, 20)
        Me.textBoxDirectory.TabIndex = 0
        Me.textBoxDirectory.TabStop = False
        Me.textBoxDirectory.Text = "(None specified)"
        '
        'tabContainerHidden
        '
        Me.tabContainerHidden.Controls.Add(Me.tabPage2)
        Me.tabContainerHidden.Controls.Add(Me.tabAbout)
        Me.tabContainerHidden.Controls.Add(Me.tabReset)
        Me.tabContainerHidden.Location = New System.Drawing.Point(597, 12)
        Me.tabContainerHidden.Name = "tabContainerHidden"
        Me.tabContainerHidden.SelectedIndex = 0
        Me.tabContainerHidden.Size = New System.Drawing.Size(500, 174)
        Me.tabContainerHidden.TabIndex = 1
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.buttonSave)
        Me.tabPage2.Controls.Add(Me.btnCancel1)
        Me.tabPage2.Controls.Add(Me.boxUpdateSettings)
        Me.tabPage2.Controls.Add(Me.checkBoxSchedule)
        Me.tabPage2.Location = New System.Drawing.Point(4, 22)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage2.Size = New System.Drawing.Size(492, 148)
        Me.tabPage2.TabIndex = 0
        Me.tabPage2.Text = "Schedule"
        Me.tabPage2.UseVisualStyleBackColor = True
        '
        'buttonSave
        '
        Me.buttonSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonSave.Location = New System.Drawing.Point(348, 102)
        Me.buttonSave.Name = "buttonSave"
        Me.buttonSave.Size = New System.Drawing.Size(138, 42)
        Me.buttonSave.TabIndex = 7
        Me.buttonSave.Text = "Save"
        Me.buttonSave.UseVisualStyleBackColor = True
        '
        'btnCancel1
        '
        Me.btnCancel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel1.Location = New System.Drawing.Point(204, 102)
        Me.btnCancel1.Name = "btnCancel1"
        Me.btnCancel1.Size = New System.Drawing.Size(138, 42)
        Me.btnCancel1.TabIndex = 3
        Me.btnCancel1.Text = "Cancel"
        Me.btnCancel1.UseVisualStyleBackColor = True
        Me.btnCancel1.Visible = False
        '
        'boxUpdateSettings
        '
        Me.boxUpdateSettings.Controls.Add(Me.dtPickerDOM)
        Me.boxUpdateSettings.Controls.Add(Me.dtPickerDay)
        Me.boxUpdateSettings.Controls.Add(Me.lblOn)
        Me.boxUpdateSettings.Controls.Add(Me.dtPickerTime)
        Me.boxUpdateSettings.Controls.Add(Me.lblAt)
        Me.boxUpdateSettings.Controls.Add(Me.cmbUpdateFreq)
        Me.boxUpdateSettings.Location = New System.Drawing.Point(6, 43)
        Me.boxUpdateSettings.Name = "boxUpdateSettings"
        Me.boxUpdateSettings.Size = New System.Drawing.Size(480, 53)
        Me.boxUpdateSettings.TabIndex = 1
        Me.boxUpdateSettings.TabStop = False
        Me.boxUpdateSettings.Text = "Update Settings"
        '
        'dtPickerDOM
        '
        Me.dtPickerDOM.CustomFormat = "MM/dd"
        Me.dtPickerDOM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPickerDOM.Location = New System.Drawing.Point(251, 19)
        Me.dtPickerDOM.Name = "dtPickerDOM"
        Me.dtPickerDOM.Size = New System.Drawing.Size(76, 20)
        Me.dtPickerDOM.TabIndex = 5
        Me.dtPickerDOM.Visible = False
        '
        'dtPickerDay
        '
        Me.dtPickerDay.CustomFormat = "dddd"
        Me.dtPickerDay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPickerDay.Location = New System.Drawing.Point(251, 19)
        Me.dtPickerDay.Name = "dtPickerDay"
        Me.dtPickerDay.Size = New System.Drawing.Size(76, 20)
        Me.dtPickerDay.TabIndex = 6
        Me.dtPickerDay.Visible = False
        '
        'lblOn
        '
        Me.lblOn.AutoSize = True
        Me.lblOn.Location = New System.Drawing.Point(226, 22)
        Me.lblOn.Name = "lblOn"
        Me.lblOn.Size = New System.Drawing.Size(19, 13)
        Me.lblOn.TabIndex = 8
        Me.lblOn.Text = "on"
        Me.lblOn.Visible = False
        '
        'dtPickerTime
        '
        Me.dtPickerTime.CustomFormat = "hh:mm tt"
        Me.dtPickerTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPickerTime.Location = New System.Drawing.Point(150, 19)
        Me.dtPickerTime.Name = "dtPickerTime"
        Me.dtPickerTime.ShowUpDown = True
        Me.dtPickerTime.Size = New System.Drawing.Size(70, 20)
        Me.dtPickerTime.TabIndex = 4
        Me.dtPickerTime.Visible = False
        '
        'lblAt
        '
        Me.lblAt.AutoSize = True
        Me.lblAt.Location = New System.Drawing.Point(128, 22)
        Me.lblAt.Name = "lblAt"
        Me.lblAt.Size = New System.Drawing.Size(16, 13)
        Me.lblAt.TabIndex = 1
        Me.lblAt.Text = "at"
        Me.lblAt.Visible = False
        '
        'cmbUpdateFreq
        '
        Me.cmbUpdateFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUpdateFreq.FormattingEnabled = True
        Me.cmbUpdateFreq.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly"})
        Me.cmbUpdateFreq.Location = New System.Drawing.Point(6, 19)
        Me.cmbUpdateFreq.Name = "cmbUpdateFreq"
        Me.cmbUpdateFreq.Size = New System.Drawing.Size(116, 21)
        Me.cmbUpdateFreq.TabIndex = 3
        '
        'checkBoxSchedule
        '
        Me.checkBoxSchedule.AutoSize = True
        Me.checkBoxSchedule.Checked = True
        Me.checkBoxSchedule.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxSchedule.Location = New System.Drawing.Point(6, 20)
        Me.checkBoxSchedule.Name = "checkBoxSchedule"
        Me.checkBoxSchedule.Size = New System.Drawing.Size(199, 17)
        Me.checkBoxSchedule.TabIndex = 2
        Me.checkBoxSchedule.Text = "Update Chromium on a regular basis."
        Me.checkBoxSchedule.UseVisualStyleBackColor = True
        '
        'tabAbout
        '
        Me.tabAbout.Controls.Add(Me.linkSF)
        Me.tabAbout.Controls.Add(Me.linkLicense)
        Me.tabAbout.Controls.Add(Me.aboutText)
        Me.tabAbout.Controls.Add(Me.aboutTitle)
        Me.tabAbout.Controls.Add(Me.PictureBox1)
        Me.tabAbout.Location = New System.Drawing.Point(4, 22)
        Me.tabAbout.Name = "tabAbout"
        Me.tabAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAbout.Size = New System.Drawing.Size(492, 148)
        Me.tabAbout.TabIndex = 1
        Me.tabAbout.Text = "About"
        Me.tabAbout.UseVisualStyleBackColor = True
        '
        'linkLicense
        '
        Me.linkLicense.AutoSize = True
        Me.linkLicense.Location = New System.Drawing.Point(155, 82)
        Me.linkLicense.Name = "linkLicense"
        Me.linkLicense.Size = New System.Drawing.Size(44, 13)
        Me.linkLicense.TabIndex = 6
        Me.linkLicense.TabStop = True
        Me.linkLicense.Text = "License"
        '
        'aboutText
        '
        Me.aboutText.AutoSize = True
        Me.aboutText.Location = New System.Drawing.Point(155, 37)
        Me.aboutText.Name = "aboutText"
        Me.aboutText.Size = New System.Drawing.Size(331, 39)
        Me.aboutText.TabIndex = 5
        Me.aboutText.Text = "This program was written by devuser using Visual Studio Express" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2012 for Windows De" & _
            "sktop. It is licensed under the Apache License," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Version" & _
            " 2.0."
        '
        'aboutTitle
        '
        Me.aboutTitle.AutoSize = True
        Me.aboutTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aboutTitle.Location = New System.Drawing.Point(154, 13)
        Me.aboutTitle.Name = "aboutTitle"
        Me.aboutTitle.Size = New System.Drawing.Size(172, 24)
        Me.aboutTitle.TabIndex = 4
        Me.aboutTitle.Text = "ChromiumUpdate"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.chrUpAboutLogo
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(148, 148)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'tabReset
        '
        Me.tabReset.Controls.Add(Me.lblCloseOne)
        Me.tabReset.Controls.Add(Me.btnReset)
        Me.tabReset.Controls.Add(Me.lblWarning)
        Me.tabReset.Location = New System.Drawing.Point(4, 22)
        Me.tabReset.Name = "tabReset"
        Me.tabReset.Padding = New System.Windows.Forms.Padding(3)
        Me.tabReset.Size = New System.Drawing.Size(492, 148)
        Me.tabReset.TabIndex = 2
        Me.tabReset.Text = "Reset"
        Me.tabReset.UseVisualStyleBackColor = True
        '
        'lblCloseOne
        '
        Me.lblCloseOne.AutoSize = True
        Me.lblCloseOne.Location = New System.Drawing.Point(172, 102)
        Me.lblCloseOne.Name = "lblCloseOne"
        Me.lblCloseOne.Size = New System.Drawing.Size(145, 13)
        Me.lblCloseOne.TabIndex = 2
        Me.lblCloseOne.Text = "Whew, that was a close one!"
        Me.lblCloseOne.Visible = False
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(175, 119)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(142, 23)
        Me.btnReset.TabIndex = 1
        Me.btnReset.Text = "Reset all settings"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.Location = New System.Drawing.Point(3, 21)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(477, 26)
        Me.lblWarning.TabIndex = 0
        Me.lblWarning.Text = "If you wish to reset ChromiumUpdate's configuration, you may do so below. Please" & _
            " note that settings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "are not backed up by this operation."
        '
        'progressFirstRun
        '
        Me.progressFirstRun.Location = New System.Drawing.Point(12, 195)
        Me.progressFirstRun.Name = "progressFirstRun"
        Me.progressFirstRun.Size = New System.Drawing.Size(500, 20)
        Me.progressFirstRun.TabIndex = 2
        '
        'linkSF
        '
        Me.linkSF.AutoSize = True
        Me.linkSF.Location = New System.Drawing.Point(205, 82)
        Me.linkSF.Name = "linkSF"
        Me.linkSF.Size = New System.Drawing.Size(65, 13)
        Me.linkSF.TabIndex = 7
        Me.linkSF.TabStop = True
        Me.linkSF.Text = "Sourceforge"
        '
        'settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel0
        Me.ClientSize = New System.Drawing.Size(522, 223)
        Me.ControlBox = False
        Me.Controls.Add(Me.progressFirstRun)
        Me.Controls.Add(Me.tabContainerHidden)
        Me.Controls.Add(Me.tabContainerFirstRun)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "settings"
        Me.Text = "First Run"
        Me.tabContainerFirstRun.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage1.PerformLayout()
        Me.tabContainerHidden.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.tabPage2.PerformLayout()
        Me.boxUpdateSettings.ResumeLayout(False)
        Me.boxUpdateSettings.PerformLayout()
        Me.tabAbout.ResumeLayout(False)
        Me.tabAbout.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabReset.ResumeLayout(False)
        Me.tabReset.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabContainerFirstRun As System.Windows.Forms.TabControl
    Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents buttonDirectory As System.Windows.Forms.Button
    Friend WithEvents textBoxDirectory As System.Windows.Forms.TextBox
    Friend WithEvents labelDirectory As System.Windows.Forms.Label
    Friend WithEvents tabContainerHidden As System.Windows.Forms.TabControl
    Friend WithEvents tabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents buttonNext As System.Windows.Forms.Button
    Friend WithEvents labelInstallExplanation As System.Windows.Forms.Label
    Friend WithEvents buttonSave As System.Windows.Forms.Button
    Friend WithEvents boxUpdateSettings As System.Windows.Forms.GroupBox
    Friend WithEvents checkBoxSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents progressFirstRun As System.Windows.Forms.ProgressBar
    Friend WithEvents cmbUpdateFreq As System.Windows.Forms.ComboBox
    Friend WithEvents tabAbout As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents aboutTitle As System.Windows.Forms.Label
    Friend WithEvents aboutText As System.Windows.Forms.Label
    Friend WithEvents linkLicense As System.Windows.Forms.LinkLabel
    Friend WithEvents lblAt As System.Windows.Forms.Label
    Friend WithEvents dtPickerTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblOn As System.Windows.Forms.Label
    Friend WithEvents dtPickerDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtPickerDOM As System.Windows.Forms.DateTimePicker
    Friend WithEvents tabReset As System.Windows.Forms.TabPage
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents btnCancel0 As System.Windows.Forms.Button
    Friend WithEvents btnCancel1 As System.Windows.Forms.Button
    Friend WithEvents lblCloseOne As System.Windows.Forms.Label
    Friend WithEvents linkSF As System.Windows.Forms.LinkLabel
End Class
