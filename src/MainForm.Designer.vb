<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.trayToggle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.trayVisit = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayDonate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.trayShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkUpdate = New System.Windows.Forms.LinkLabel()
        Me.lnkVisit = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.grpSettings = New System.Windows.Forms.GroupBox()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.chkbxForceRefresh = New System.Windows.Forms.CheckBox()
        Me.chkbxShowMainScreen = New System.Windows.Forms.CheckBox()
        Me.btnToggleSettings = New System.Windows.Forms.Button()
        Me.Donate = New System.Windows.Forms.PictureBox()
        Me.TrayMenu.SuspendLayout()
        Me.grpSettings.SuspendLayout()
        CType(Me.Donate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrayIcon
        '
        Me.TrayIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.TrayIcon.BalloonTipText = "I'm still here! To close me, right-click and select Close."
        Me.TrayIcon.BalloonTipTitle = "Quick Icon Hider"
        Me.TrayIcon.ContextMenuStrip = Me.TrayMenu
        Me.TrayIcon.Icon = CType(resources.GetObject("TrayIcon.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = "Quick Icon Hider"
        Me.TrayIcon.Visible = True
        '
        'TrayMenu
        '
        Me.TrayMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.trayToggle, Me.ToolStripSeparator1, Me.trayVisit, Me.trayDonate, Me.ToolStripSeparator2, Me.trayShow, Me.trayClose})
        Me.TrayMenu.Name = "TrayMenu"
        Me.TrayMenu.Size = New System.Drawing.Size(143, 126)
        '
        'trayToggle
        '
        Me.trayToggle.Image = CType(resources.GetObject("trayToggle.Image"), System.Drawing.Image)
        Me.trayToggle.Name = "trayToggle"
        Me.trayToggle.Size = New System.Drawing.Size(142, 22)
        Me.trayToggle.Text = "Toggle Icons"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(139, 6)
        '
        'trayVisit
        '
        Me.trayVisit.Image = CType(resources.GetObject("trayVisit.Image"), System.Drawing.Image)
        Me.trayVisit.Name = "trayVisit"
        Me.trayVisit.Size = New System.Drawing.Size(142, 22)
        Me.trayVisit.Text = "Visit Site"
        '
        'trayDonate
        '
        Me.trayDonate.Image = CType(resources.GetObject("trayDonate.Image"), System.Drawing.Image)
        Me.trayDonate.Name = "trayDonate"
        Me.trayDonate.Size = New System.Drawing.Size(142, 22)
        Me.trayDonate.Text = "Donate"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(139, 6)
        '
        'trayShow
        '
        Me.trayShow.Image = CType(resources.GetObject("trayShow.Image"), System.Drawing.Image)
        Me.trayShow.Name = "trayShow"
        Me.trayShow.Size = New System.Drawing.Size(142, 22)
        Me.trayShow.Text = "Show"
        '
        'trayClose
        '
        Me.trayClose.Image = CType(resources.GetObject("trayClose.Image"), System.Drawing.Image)
        Me.trayClose.Name = "trayClose"
        Me.trayClose.Size = New System.Drawing.Size(142, 22)
        Me.trayClose.Text = "Close"
        '
        'toolHelp
        '
        Me.toolHelp.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.toolHelp.ToolTipTitle = "Help"
        '
        'lnkUpdate
        '
        Me.lnkUpdate.AutoSize = True
        Me.lnkUpdate.Location = New System.Drawing.Point(48, 132)
        Me.lnkUpdate.Name = "lnkUpdate"
        Me.lnkUpdate.Size = New System.Drawing.Size(42, 13)
        Me.lnkUpdate.TabIndex = 21
        Me.lnkUpdate.TabStop = True
        Me.lnkUpdate.Text = "Update"
        '
        'lnkVisit
        '
        Me.lnkVisit.AutoSize = True
        Me.lnkVisit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkVisit.Location = New System.Drawing.Point(95, 29)
        Me.lnkVisit.Name = "lnkVisit"
        Me.lnkVisit.Size = New System.Drawing.Size(141, 15)
        Me.lnkVisit.TabIndex = 20
        Me.lnkVisit.TabStop = True
        Me.lnkVisit.Text = "Copyright © 2010 Jordan"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(102, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 20)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Quick Icon Hider"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 53)
        Me.Label3.MaximumSize = New System.Drawing.Size(305, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 39)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Did this program help make you more productive or help clean up your desktop? Ple" & _
            "ase consider making a donation to support continued development and to show your" & _
            " appreciation."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(12, 132)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(37, 13)
        Me.lblVersion.TabIndex = 19
        Me.lblVersion.Text = "v1.0.0"
        '
        'grpSettings
        '
        Me.grpSettings.Controls.Add(Me.btnSaveSettings)
        Me.grpSettings.Controls.Add(Me.chkbxForceRefresh)
        Me.grpSettings.Controls.Add(Me.chkbxShowMainScreen)
        Me.grpSettings.Location = New System.Drawing.Point(12, 158)
        Me.grpSettings.Name = "grpSettings"
        Me.grpSettings.Size = New System.Drawing.Size(307, 64)
        Me.grpSettings.TabIndex = 23
        Me.grpSettings.TabStop = False
        Me.grpSettings.Text = "Settings"
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(226, 22)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveSettings.TabIndex = 24
        Me.btnSaveSettings.Text = "Save"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'chkbxForceRefresh
        '
        Me.chkbxForceRefresh.AutoSize = True
        Me.chkbxForceRefresh.Location = New System.Drawing.Point(6, 39)
        Me.chkbxForceRefresh.Name = "chkbxForceRefresh"
        Me.chkbxForceRefresh.Size = New System.Drawing.Size(185, 17)
        Me.chkbxForceRefresh.TabIndex = 1
        Me.chkbxForceRefresh.Text = "Force desktop refresh after toggle"
        Me.chkbxForceRefresh.UseVisualStyleBackColor = True
        '
        'chkbxShowMainScreen
        '
        Me.chkbxShowMainScreen.AutoSize = True
        Me.chkbxShowMainScreen.Location = New System.Drawing.Point(6, 16)
        Me.chkbxShowMainScreen.Name = "chkbxShowMainScreen"
        Me.chkbxShowMainScreen.Size = New System.Drawing.Size(160, 17)
        Me.chkbxShowMainScreen.TabIndex = 0
        Me.chkbxShowMainScreen.Text = "Show main screen at startup"
        Me.chkbxShowMainScreen.UseVisualStyleBackColor = True
        '
        'btnToggleSettings
        '
        Me.btnToggleSettings.Image = Global.Quick_Icon_Hider.My.Resources.Resources.down
        Me.btnToggleSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnToggleSettings.Location = New System.Drawing.Point(252, 122)
        Me.btnToggleSettings.Name = "btnToggleSettings"
        Me.btnToggleSettings.Size = New System.Drawing.Size(67, 23)
        Me.btnToggleSettings.TabIndex = 22
        Me.btnToggleSettings.Text = "Settings"
        Me.btnToggleSettings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnToggleSettings.UseVisualStyleBackColor = True
        '
        'Donate
        '
        Me.Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Donate.Image = Global.Quick_Icon_Hider.My.Resources.Resources.donate
        Me.Donate.InitialImage = CType(resources.GetObject("Donate.InitialImage"), System.Drawing.Image)
        Me.Donate.Location = New System.Drawing.Point(128, 101)
        Me.Donate.Name = "Donate"
        Me.Donate.Size = New System.Drawing.Size(74, 21)
        Me.Donate.TabIndex = 17
        Me.Donate.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 235)
        Me.Controls.Add(Me.grpSettings)
        Me.Controls.Add(Me.lnkVisit)
        Me.Controls.Add(Me.btnToggleSettings)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lnkUpdate)
        Me.Controls.Add(Me.Donate)
        Me.Controls.Add(Me.lblVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quick Icon Hider"
        Me.TrayMenu.ResumeLayout(False)
        Me.grpSettings.ResumeLayout(False)
        Me.grpSettings.PerformLayout()
        CType(Me.Donate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrayMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents trayToggle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents trayClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayVisit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayDonate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents trayShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolHelp As System.Windows.Forms.ToolTip
    Friend WithEvents lnkUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkVisit As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Donate As System.Windows.Forms.PictureBox
    Friend WithEvents btnToggleSettings As System.Windows.Forms.Button
    Friend WithEvents grpSettings As System.Windows.Forms.GroupBox
    Friend WithEvents chkbxForceRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents chkbxShowMainScreen As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button

End Class
