<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class updater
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(updater))
        Me.progUpdate = New System.Windows.Forms.ProgressBar()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblUpdating = New System.Windows.Forms.Label()
        Me.progTotal = New System.Windows.Forms.ProgressBar()
        Me.tmrProgress = New System.Windows.Forms.Timer(Me.components)
        Me.lblDownload = New System.Windows.Forms.Label()
        Me.lblBackup = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblMove = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'progUpdate
        '
        Me.progUpdate.Location = New System.Drawing.Point(12, 103)
        Me.progUpdate.Name = "progUpdate"
        Me.progUpdate.Size = New System.Drawing.Size(334, 15)
        Me.progUpdate.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(271, 145)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblUpdating
        '
        Me.lblUpdating.AutoSize = True
        Me.lblUpdating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdating.Location = New System.Drawing.Point(9, 9)
        Me.lblUpdating.Name = "lblUpdating"
        Me.lblUpdating.Size = New System.Drawing.Size(342, 16)
        Me.lblUpdating.TabIndex = 2
        Me.lblUpdating.Text = "Please wait while we update your Chromium installation..."
        '
        'progTotal
        '
        Me.progTotal.Location = New System.Drawing.Point(12, 124)
        Me.progTotal.Name = "progTotal"
        Me.progTotal.Size = New System.Drawing.Size(334, 15)
        Me.progTotal.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.progTotal.TabIndex = 0
        '
        'tmrProgress
        '
        Me.tmrProgress.Enabled = True
        Me.tmrProgress.Interval = 500
        '
        'lblDownload
        '
        Me.lblDownload.AutoSize = True
        Me.lblDownload.Location = New System.Drawing.Point(9, 30)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.Size = New System.Drawing.Size(164, 13)
        Me.lblDownload.TabIndex = 3
        Me.lblDownload.Text = "Downloading latest nightly build..."
        Me.lblDownload.Visible = False
        '
        'lblBackup
        '
        Me.lblBackup.AutoSize = True
        Me.lblBackup.Location = New System.Drawing.Point(9, 43)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(139, 13)
        Me.lblBackup.TabIndex = 4
        Me.lblBackup.Text = "Backing up old installation..."
        Me.lblBackup.Visible = False
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.Location = New System.Drawing.Point(9, 56)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(123, 13)
        Me.lblZip.TabIndex = 5
        Me.lblZip.Text = "Unzipping new version..."
        Me.lblZip.Visible = False
        '
        'lblMove
        '
        Me.lblMove.AutoSize = True
        Me.lblMove.Location = New System.Drawing.Point(9, 69)
        Me.lblMove.Name = "lblMove"
        Me.lblMove.Size = New System.Drawing.Size(131, 13)
        Me.lblMove.TabIndex = 6
        Me.lblMove.Text = "Moving files into position..."
        Me.lblMove.Visible = False
        '
        'updater
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(358, 174)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMove)
        Me.Controls.Add(Me.lblZip)
        Me.Controls.Add(Me.lblBackup)
        Me.Controls.Add(Me.lblDownload)
        Me.Controls.Add(Me.lblUpdating)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.progTotal)
        Me.Controls.Add(Me.progUpdate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "updater"
        Me.Text = "Updating..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents progUpdate As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblUpdating As System.Windows.Forms.Label
    Friend WithEvents progTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrProgress As System.Windows.Forms.Timer
    Friend WithEvents lblDownload As System.Windows.Forms.Label
    Friend WithEvents lblBackup As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblMove As System.Windows.Forms.Label

End Class
