<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.buttonUpdateNow = New System.Windows.Forms.Button()
        Me.buttonSettings = New System.Windows.Forms.Button()
        Me.buttonSchedule = New System.Windows.Forms.Button()
        Me.buttonAbout = New System.Windows.Forms.Button()
        Me.systemInfo = New System.Windows.Forms.StatusStrip()
        Me.winVer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stripSpacer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lastUpdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.systemInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'buttonUpdateNow
        '
        Me.buttonUpdateNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonUpdateNow.Location = New System.Drawing.Point(193, 25)
        Me.buttonUpdateNow.Name = "buttonUpdateNow"
        Me.buttonUpdateNow.Size = New System.Drawing.Size(164, 54)
        Me.buttonUpdateNow.TabIndex = 0
        Me.buttonUpdateNow.Text = "Update now!"
        Me.buttonUpdateNow.UseVisualStyleBackColor = True
        '
        'buttonSettings
        '
        Me.buttonSettings.Location = New System.Drawing.Point(60, 100)
        Me.buttonSettings.Name = "buttonSettings"
        Me.buttonSettings.Size = New System.Drawing.Size(88, 30)
        Me.buttonSettings.TabIndex = 1
        Me.buttonSettings.Text = "Settings"
        Me.buttonSettings.UseVisualStyleBackColor = True
        '
        'buttonSchedule
        '
        Me.buttonSchedule.Location = New System.Drawing.Point(222, 100)
        Me.buttonSchedule.Name = "buttonSchedule"
        Me.buttonSchedule.Size = New System.Drawing.Size(106, 30)
        Me.buttonSchedule.TabIndex = 2
        Me.buttonSchedule.Text = "Schedule updates"
        Me.buttonSchedule.UseVisualStyleBackColor = True
        '
        'buttonAbout
        '
        Me.buttonAbout.Location = New System.Drawing.Point(398, 100)
        Me.buttonAbout.Name = "buttonAbout"
        Me.buttonAbout.Size = New System.Drawing.Size(88, 30)
        Me.buttonAbout.TabIndex = 3
        Me.buttonAbout.Text = "About"
        Me.buttonAbout.UseVisualStyleBackColor = True
        '
        'systemInfo
        '
        Me.systemInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.winVer, Me.stripSpacer, Me.lastUpdate})
        Me.systemInfo.Location = New System.Drawing.Point(0, 150)
        Me.systemInfo.Name = "systemInfo"
        Me.systemInfo.Size = New System.Drawing.Size(530, 22)
        Me.systemInfo.SizingGrip = False
        Me.systemInfo.TabIndex = 4
        '
        'winVer
        '
        Me.winVer.Name = "winVer"
        Me.winVer.Size = New System.Drawing.Size(43, 17)
        Me.winVer.Text = "winVer"
        Me.winVer.ToolTipText = "Your system's architecture."
        '
        'stripSpacer
        '
        Me.stripSpacer.Name = "stripSpacer"
        Me.stripSpacer.Size = New System.Drawing.Size(409, 17)
        Me.stripSpacer.Spring = True
        '
        'lastUpdate
        '
        Me.lastUpdate.Name = "lastUpdate"
        Me.lastUpdate.Size = New System.Drawing.Size(63, 17)
        Me.lastUpdate.Text = "lastUpdate"
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 172)
        Me.Controls.Add(Me.systemInfo)
        Me.Controls.Add(Me.buttonAbout)
        Me.Controls.Add(Me.buttonSchedule)
        Me.Controls.Add(Me.buttonSettings)
        Me.Controls.Add(Me.buttonUpdateNow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "main"
        Me.Text = "ChromiumUpdate"
        Me.systemInfo.ResumeLayout(False)
        Me.systemInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents buttonUpdateNow As System.Windows.Forms.Button
    Friend WithEvents buttonSettings As System.Windows.Forms.Button
    Friend WithEvents buttonSchedule As System.Windows.Forms.Button
    Friend WithEvents buttonAbout As System.Windows.Forms.Button
    Friend WithEvents systemInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents winVer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stripSpacer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lastUpdate As System.Windows.Forms.ToolStripStatusLabel

End Class
