<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainFrm))
        Me.lblDateGPSView = New System.Windows.Forms.Label
        Me.grpGpsData = New System.Windows.Forms.GroupBox
        Me.lblGpsPortView = New System.Windows.Forms.Label
        Me.lblGPSPort = New System.Windows.Forms.Label
        Me.NumSatView = New System.Windows.Forms.Label
        Me.lblNumSat = New System.Windows.Forms.Label
        Me.ConGpsStateView = New System.Windows.Forms.Label
        Me.lblConGpsState = New System.Windows.Forms.Label
        Me.lblTimeGPSView = New System.Windows.Forms.Label
        Me.txtLastResult = New System.Windows.Forms.TextBox
        Me.tmrDataUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.btnSyncNow = New System.Windows.Forms.Button
        Me.btnSettings = New System.Windows.Forms.Button
        Me.grpGPSTime = New System.Windows.Forms.GroupBox
        Me.grpSYSTEMTime = New System.Windows.Forms.GroupBox
        Me.lblDateSystemView = New System.Windows.Forms.Label
        Me.lblTimeSystemView = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.tmrSystemTimeUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSyncTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.btnMinimize = New System.Windows.Forms.Button
        Me.ntfIcnGPSTsync = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblLinkAbout = New System.Windows.Forms.LinkLabel
        Me.grpGpsData.SuspendLayout()
        Me.grpGPSTime.SuspendLayout()
        Me.grpSYSTEMTime.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDateGPSView
        '
        Me.lblDateGPSView.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateGPSView.Location = New System.Drawing.Point(6, 16)
        Me.lblDateGPSView.Name = "lblDateGPSView"
        Me.lblDateGPSView.Size = New System.Drawing.Size(179, 25)
        Me.lblDateGPSView.TabIndex = 0
        Me.lblDateGPSView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpGpsData
        '
        Me.grpGpsData.Controls.Add(Me.lblGpsPortView)
        Me.grpGpsData.Controls.Add(Me.lblGPSPort)
        Me.grpGpsData.Controls.Add(Me.NumSatView)
        Me.grpGpsData.Controls.Add(Me.lblNumSat)
        Me.grpGpsData.Controls.Add(Me.ConGpsStateView)
        Me.grpGpsData.Controls.Add(Me.lblConGpsState)
        Me.grpGpsData.Location = New System.Drawing.Point(209, 12)
        Me.grpGpsData.Name = "grpGpsData"
        Me.grpGpsData.Size = New System.Drawing.Size(194, 93)
        Me.grpGpsData.TabIndex = 2
        Me.grpGpsData.TabStop = False
        Me.grpGpsData.Text = "GPS data"
        '
        'lblGpsPortView
        '
        Me.lblGpsPortView.AutoSize = True
        Me.lblGpsPortView.Location = New System.Drawing.Point(90, 16)
        Me.lblGpsPortView.Name = "lblGpsPortView"
        Me.lblGpsPortView.Size = New System.Drawing.Size(10, 13)
        Me.lblGpsPortView.TabIndex = 5
        Me.lblGpsPortView.Text = "-"
        '
        'lblGPSPort
        '
        Me.lblGPSPort.AutoSize = True
        Me.lblGPSPort.Location = New System.Drawing.Point(8, 16)
        Me.lblGPSPort.Name = "lblGPSPort"
        Me.lblGPSPort.Size = New System.Drawing.Size(53, 13)
        Me.lblGPSPort.TabIndex = 4
        Me.lblGPSPort.Text = "GPS port:"
        '
        'NumSatView
        '
        Me.NumSatView.AutoSize = True
        Me.NumSatView.Location = New System.Drawing.Point(90, 66)
        Me.NumSatView.Name = "NumSatView"
        Me.NumSatView.Size = New System.Drawing.Size(10, 13)
        Me.NumSatView.TabIndex = 3
        Me.NumSatView.Text = "-"
        '
        'lblNumSat
        '
        Me.lblNumSat.AutoSize = True
        Me.lblNumSat.Location = New System.Drawing.Point(8, 66)
        Me.lblNumSat.Name = "lblNumSat"
        Me.lblNumSat.Size = New System.Drawing.Size(76, 13)
        Me.lblNumSat.TabIndex = 3
        Me.lblNumSat.Text = "Number of sat:"
        '
        'ConGpsStateView
        '
        Me.ConGpsStateView.AutoSize = True
        Me.ConGpsStateView.Location = New System.Drawing.Point(90, 40)
        Me.ConGpsStateView.Name = "ConGpsStateView"
        Me.ConGpsStateView.Size = New System.Drawing.Size(10, 13)
        Me.ConGpsStateView.TabIndex = 3
        Me.ConGpsStateView.Text = "-"
        '
        'lblConGpsState
        '
        Me.lblConGpsState.AutoSize = True
        Me.lblConGpsState.Location = New System.Drawing.Point(8, 40)
        Me.lblConGpsState.Name = "lblConGpsState"
        Me.lblConGpsState.Size = New System.Drawing.Size(63, 13)
        Me.lblConGpsState.TabIndex = 3
        Me.lblConGpsState.Text = "GPS status:"
        '
        'lblTimeGPSView
        '
        Me.lblTimeGPSView.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeGPSView.Location = New System.Drawing.Point(6, 41)
        Me.lblTimeGPSView.Name = "lblTimeGPSView"
        Me.lblTimeGPSView.Size = New System.Drawing.Size(179, 25)
        Me.lblTimeGPSView.TabIndex = 3
        Me.lblTimeGPSView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLastResult
        '
        Me.txtLastResult.Location = New System.Drawing.Point(72, 111)
        Me.txtLastResult.Name = "txtLastResult"
        Me.txtLastResult.ReadOnly = True
        Me.txtLastResult.Size = New System.Drawing.Size(331, 20)
        Me.txtLastResult.TabIndex = 4
        '
        'tmrDataUpdate
        '
        Me.tmrDataUpdate.Interval = 5000
        '
        'btnSyncNow
        '
        Me.btnSyncNow.Location = New System.Drawing.Point(12, 12)
        Me.btnSyncNow.Name = "btnSyncNow"
        Me.btnSyncNow.Size = New System.Drawing.Size(82, 27)
        Me.btnSyncNow.TabIndex = 6
        Me.btnSyncNow.Text = "Sync Time"
        Me.btnSyncNow.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Location = New System.Drawing.Point(12, 45)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(82, 27)
        Me.btnSettings.TabIndex = 7
        Me.btnSettings.Text = "Settings"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'grpGPSTime
        '
        Me.grpGPSTime.Controls.Add(Me.lblDateGPSView)
        Me.grpGPSTime.Controls.Add(Me.lblTimeGPSView)
        Me.grpGPSTime.Location = New System.Drawing.Point(12, 137)
        Me.grpGPSTime.Name = "grpGPSTime"
        Me.grpGPSTime.Size = New System.Drawing.Size(191, 79)
        Me.grpGPSTime.TabIndex = 8
        Me.grpGPSTime.TabStop = False
        Me.grpGPSTime.Text = "GPS TIME"
        '
        'grpSYSTEMTime
        '
        Me.grpSYSTEMTime.Controls.Add(Me.lblDateSystemView)
        Me.grpSYSTEMTime.Controls.Add(Me.lblTimeSystemView)
        Me.grpSYSTEMTime.Location = New System.Drawing.Point(209, 137)
        Me.grpSYSTEMTime.Name = "grpSYSTEMTime"
        Me.grpSYSTEMTime.Size = New System.Drawing.Size(194, 79)
        Me.grpSYSTEMTime.TabIndex = 9
        Me.grpSYSTEMTime.TabStop = False
        Me.grpSYSTEMTime.Text = "SYSTEM TIME"
        '
        'lblDateSystemView
        '
        Me.lblDateSystemView.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateSystemView.Location = New System.Drawing.Point(6, 16)
        Me.lblDateSystemView.Name = "lblDateSystemView"
        Me.lblDateSystemView.Size = New System.Drawing.Size(179, 25)
        Me.lblDateSystemView.TabIndex = 4
        Me.lblDateSystemView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTimeSystemView
        '
        Me.lblTimeSystemView.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeSystemView.Location = New System.Drawing.Point(6, 41)
        Me.lblTimeSystemView.Name = "lblTimeSystemView"
        Me.lblTimeSystemView.Size = New System.Drawing.Size(179, 25)
        Me.lblTimeSystemView.TabIndex = 5
        Me.lblTimeSystemView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(8, 114)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(58, 13)
        Me.lblStatus.TabIndex = 10
        Me.lblStatus.Text = "Last result:"
        '
        'tmrSystemTimeUpdate
        '
        Me.tmrSystemTimeUpdate.Interval = 1000
        '
        'tmrSyncTimeout
        '
        Me.tmrSyncTimeout.Interval = 1000
        '
        'btnMinimize
        '
        Me.btnMinimize.Location = New System.Drawing.Point(12, 78)
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Size = New System.Drawing.Size(82, 27)
        Me.btnMinimize.TabIndex = 11
        Me.btnMinimize.Text = "Minimize"
        Me.btnMinimize.UseVisualStyleBackColor = True
        '
        'ntfIcnGPSTsync
        '
        Me.ntfIcnGPSTsync.Icon = CType(resources.GetObject("ntfIcnGPSTsync.Icon"), System.Drawing.Icon)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Satellite_icon
        Me.PictureBox1.Location = New System.Drawing.Point(100, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(103, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'lblLinkAbout
        '
        Me.lblLinkAbout.AutoSize = True
        Me.lblLinkAbout.Location = New System.Drawing.Point(126, 92)
        Me.lblLinkAbout.Name = "lblLinkAbout"
        Me.lblLinkAbout.Size = New System.Drawing.Size(35, 13)
        Me.lblLinkAbout.TabIndex = 12
        Me.lblLinkAbout.TabStop = True
        Me.lblLinkAbout.Text = "About"
        '
        'mainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 226)
        Me.Controls.Add(Me.lblLinkAbout)
        Me.Controls.Add(Me.btnMinimize)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.grpSYSTEMTime)
        Me.Controls.Add(Me.grpGPSTime)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.btnSyncNow)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtLastResult)
        Me.Controls.Add(Me.grpGpsData)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(430, 264)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(430, 264)
        Me.Name = "mainFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GPS TSync"
        Me.grpGpsData.ResumeLayout(False)
        Me.grpGpsData.PerformLayout()
        Me.grpGPSTime.ResumeLayout(False)
        Me.grpSYSTEMTime.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDateGPSView As System.Windows.Forms.Label
    Friend WithEvents grpGpsData As System.Windows.Forms.GroupBox
    Friend WithEvents ConGpsStateView As System.Windows.Forms.Label
    Friend WithEvents lblConGpsState As System.Windows.Forms.Label
    Friend WithEvents NumSatView As System.Windows.Forms.Label
    Friend WithEvents lblNumSat As System.Windows.Forms.Label
    Friend WithEvents lblTimeGPSView As System.Windows.Forms.Label
    Friend WithEvents txtLastResult As System.Windows.Forms.TextBox
    Friend WithEvents tmrDataUpdate As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSyncNow As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents grpGPSTime As System.Windows.Forms.GroupBox
    Friend WithEvents grpSYSTEMTime As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblDateSystemView As System.Windows.Forms.Label
    Friend WithEvents lblTimeSystemView As System.Windows.Forms.Label
    Friend WithEvents tmrSystemTimeUpdate As System.Windows.Forms.Timer
    Friend WithEvents tmrSyncTimeout As System.Windows.Forms.Timer
    Friend WithEvents btnMinimize As System.Windows.Forms.Button
    Friend WithEvents ntfIcnGPSTsync As System.Windows.Forms.NotifyIcon
    Friend WithEvents lblGpsPortView As System.Windows.Forms.Label
    Friend WithEvents lblGPSPort As System.Windows.Forms.Label
    Friend WithEvents lblLinkAbout As System.Windows.Forms.LinkLabel

End Class
