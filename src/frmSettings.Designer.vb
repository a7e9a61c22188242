<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.lblComPortSet = New System.Windows.Forms.Label
        Me.grpComPort = New System.Windows.Forms.GroupBox
        Me.lblBaudrate = New System.Windows.Forms.Label
        Me.nupBaudRate = New System.Windows.Forms.NumericUpDown
        Me.rdbActCom2 = New System.Windows.Forms.RadioButton
        Me.rdbActCom1 = New System.Windows.Forms.RadioButton
        Me.ccbCOMimp = New System.Windows.Forms.ComboBox
        Me.lblGpsReadTime = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpSync = New System.Windows.Forms.GroupBox
        Me.rdbManual = New System.Windows.Forms.RadioButton
        Me.chkSyncStartup = New System.Windows.Forms.CheckBox
        Me.nupTimeUpdateH = New System.Windows.Forms.NumericUpDown
        Me.lblHours = New System.Windows.Forms.Label
        Me.nupHoursEvery = New System.Windows.Forms.NumericUpDown
        Me.rdbSyncMode1 = New System.Windows.Forms.RadioButton
        Me.rdbSyncMode0 = New System.Windows.Forms.RadioButton
        Me.grpGps = New System.Windows.Forms.GroupBox
        Me.lblTimeoutGps = New System.Windows.Forms.Label
        Me.nupTimeoutGps = New System.Windows.Forms.NumericUpDown
        Me.nupTGps = New System.Windows.Forms.NumericUpDown
        Me.grpTimeCorrection = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nupTimeCorrection = New System.Windows.Forms.NumericUpDown
        Me.rdbNegTC = New System.Windows.Forms.RadioButton
        Me.rdbPosTC = New System.Windows.Forms.RadioButton
        Me.chkMinimizeStartup = New System.Windows.Forms.CheckBox
        Me.grpComPort.SuspendLayout()
        CType(Me.nupBaudRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSync.SuspendLayout()
        CType(Me.nupTimeUpdateH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupHoursEvery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGps.SuspendLayout()
        CType(Me.nupTimeoutGps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupTGps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTimeCorrection.SuspendLayout()
        CType(Me.nupTimeCorrection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblComPortSet
        '
        Me.lblComPortSet.AutoSize = True
        Me.lblComPortSet.Location = New System.Drawing.Point(6, 26)
        Me.lblComPortSet.Name = "lblComPortSet"
        Me.lblComPortSet.Size = New System.Drawing.Size(80, 13)
        Me.lblComPortSet.TabIndex = 0
        Me.lblComPortSet.Text = "COM port GPS:"
        '
        'grpComPort
        '
        Me.grpComPort.Controls.Add(Me.lblBaudrate)
        Me.grpComPort.Controls.Add(Me.nupBaudRate)
        Me.grpComPort.Controls.Add(Me.rdbActCom2)
        Me.grpComPort.Controls.Add(Me.rdbActCom1)
        Me.grpComPort.Controls.Add(Me.ccbCOMimp)
        Me.grpComPort.Controls.Add(Me.lblComPortSet)
        Me.grpComPort.Location = New System.Drawing.Point(12, 12)
        Me.grpComPort.Name = "grpComPort"
        Me.grpComPort.Size = New System.Drawing.Size(187, 128)
        Me.grpComPort.TabIndex = 1
        Me.grpComPort.TabStop = False
        Me.grpComPort.Text = "COM Port"
        '
        'lblBaudrate
        '
        Me.lblBaudrate.AutoSize = True
        Me.lblBaudrate.Location = New System.Drawing.Point(6, 52)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.Size = New System.Drawing.Size(56, 13)
        Me.lblBaudrate.TabIndex = 4
        Me.lblBaudrate.Text = "Baud rate:"
        '
        'nupBaudRate
        '
        Me.nupBaudRate.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "baud_rate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nupBaudRate.Location = New System.Drawing.Point(99, 50)
        Me.nupBaudRate.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupBaudRate.Name = "nupBaudRate"
        Me.nupBaudRate.Size = New System.Drawing.Size(68, 20)
        Me.nupBaudRate.TabIndex = 4
        Me.nupBaudRate.Value = My.MySettings.Default.baud_rate
        '
        'rdbActCom2
        '
        Me.rdbActCom2.AutoSize = True
        Me.rdbActCom2.Location = New System.Drawing.Point(9, 99)
        Me.rdbActCom2.Name = "rdbActCom2"
        Me.rdbActCom2.Size = New System.Drawing.Size(137, 17)
        Me.rdbActCom2.TabIndex = 3
        Me.rdbActCom2.TabStop = True
        Me.rdbActCom2.Text = "Only on synchronization"
        Me.rdbActCom2.UseVisualStyleBackColor = True
        '
        'rdbActCom1
        '
        Me.rdbActCom1.AutoSize = True
        Me.rdbActCom1.Location = New System.Drawing.Point(9, 76)
        Me.rdbActCom1.Name = "rdbActCom1"
        Me.rdbActCom1.Size = New System.Drawing.Size(90, 17)
        Me.rdbActCom1.TabIndex = 2
        Me.rdbActCom1.TabStop = True
        Me.rdbActCom1.Text = "Always active"
        Me.rdbActCom1.UseVisualStyleBackColor = True
        '
        'ccbCOMimp
        '
        Me.ccbCOMimp.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "com_port", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ccbCOMimp.FormattingEnabled = True
        Me.ccbCOMimp.Location = New System.Drawing.Point(99, 23)
        Me.ccbCOMimp.Name = "ccbCOMimp"
        Me.ccbCOMimp.Size = New System.Drawing.Size(68, 21)
        Me.ccbCOMimp.TabIndex = 2
        Me.ccbCOMimp.Text = My.MySettings.Default.com_port
        '
        'lblGpsReadTime
        '
        Me.lblGpsReadTime.AutoSize = True
        Me.lblGpsReadTime.Location = New System.Drawing.Point(6, 26)
        Me.lblGpsReadTime.Name = "lblGpsReadTime"
        Me.lblGpsReadTime.Size = New System.Drawing.Size(80, 13)
        Me.lblGpsReadTime.TabIndex = 4
        Me.lblGpsReadTime.Text = "T GPS data (s):"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(106, 251)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(93, 32)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(205, 251)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(93, 32)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpSync
        '
        Me.grpSync.Controls.Add(Me.rdbManual)
        Me.grpSync.Controls.Add(Me.chkSyncStartup)
        Me.grpSync.Controls.Add(Me.nupTimeUpdateH)
        Me.grpSync.Controls.Add(Me.lblHours)
        Me.grpSync.Controls.Add(Me.nupHoursEvery)
        Me.grpSync.Controls.Add(Me.rdbSyncMode1)
        Me.grpSync.Controls.Add(Me.rdbSyncMode0)
        Me.grpSync.Location = New System.Drawing.Point(205, 102)
        Me.grpSync.Name = "grpSync"
        Me.grpSync.Size = New System.Drawing.Size(187, 120)
        Me.grpSync.TabIndex = 5
        Me.grpSync.TabStop = False
        Me.grpSync.Text = "Synchronization"
        '
        'rdbManual
        '
        Me.rdbManual.AutoSize = True
        Me.rdbManual.Location = New System.Drawing.Point(9, 95)
        Me.rdbManual.Name = "rdbManual"
        Me.rdbManual.Size = New System.Drawing.Size(60, 17)
        Me.rdbManual.TabIndex = 10
        Me.rdbManual.TabStop = True
        Me.rdbManual.Text = "Manual"
        Me.rdbManual.UseVisualStyleBackColor = True
        '
        'chkSyncStartup
        '
        Me.chkSyncStartup.AutoSize = True
        Me.chkSyncStartup.Checked = My.MySettings.Default.sync_at_startup
        Me.chkSyncStartup.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "sync_at_startup", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkSyncStartup.Location = New System.Drawing.Point(9, 21)
        Me.chkSyncStartup.Name = "chkSyncStartup"
        Me.chkSyncStartup.Size = New System.Drawing.Size(138, 17)
        Me.chkSyncStartup.TabIndex = 9
        Me.chkSyncStartup.Text = "Sync at program startup"
        Me.chkSyncStartup.UseVisualStyleBackColor = True
        '
        'nupTimeUpdateH
        '
        Me.nupTimeUpdateH.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "spec_time_h_set", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nupTimeUpdateH.Location = New System.Drawing.Point(70, 69)
        Me.nupTimeUpdateH.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nupTimeUpdateH.Name = "nupTimeUpdateH"
        Me.nupTimeUpdateH.Size = New System.Drawing.Size(53, 20)
        Me.nupTimeUpdateH.TabIndex = 7
        Me.nupTimeUpdateH.Value = My.MySettings.Default.spec_time_h_set
        '
        'lblHours
        '
        Me.lblHours.AutoSize = True
        Me.lblHours.Location = New System.Drawing.Point(134, 46)
        Me.lblHours.Name = "lblHours"
        Me.lblHours.Size = New System.Drawing.Size(33, 13)
        Me.lblHours.TabIndex = 6
        Me.lblHours.Text = "hours"
        '
        'nupHoursEvery
        '
        Me.nupHoursEvery.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "every_hour_set", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nupHoursEvery.Location = New System.Drawing.Point(70, 44)
        Me.nupHoursEvery.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupHoursEvery.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupHoursEvery.Name = "nupHoursEvery"
        Me.nupHoursEvery.Size = New System.Drawing.Size(53, 20)
        Me.nupHoursEvery.TabIndex = 6
        Me.nupHoursEvery.Value = My.MySettings.Default.every_hour_set
        '
        'rdbSyncMode1
        '
        Me.rdbSyncMode1.AutoSize = True
        Me.rdbSyncMode1.Location = New System.Drawing.Point(9, 69)
        Me.rdbSyncMode1.Name = "rdbSyncMode1"
        Me.rdbSyncMode1.Size = New System.Drawing.Size(59, 17)
        Me.rdbSyncMode1.TabIndex = 3
        Me.rdbSyncMode1.TabStop = True
        Me.rdbSyncMode1.Text = "At hour"
        Me.rdbSyncMode1.UseVisualStyleBackColor = True
        '
        'rdbSyncMode0
        '
        Me.rdbSyncMode0.AutoSize = True
        Me.rdbSyncMode0.Location = New System.Drawing.Point(9, 44)
        Me.rdbSyncMode0.Name = "rdbSyncMode0"
        Me.rdbSyncMode0.Size = New System.Drawing.Size(55, 17)
        Me.rdbSyncMode0.TabIndex = 2
        Me.rdbSyncMode0.TabStop = True
        Me.rdbSyncMode0.Text = "Every "
        Me.rdbSyncMode0.UseVisualStyleBackColor = True
        '
        'grpGps
        '
        Me.grpGps.Controls.Add(Me.lblTimeoutGps)
        Me.grpGps.Controls.Add(Me.nupTimeoutGps)
        Me.grpGps.Controls.Add(Me.lblGpsReadTime)
        Me.grpGps.Controls.Add(Me.nupTGps)
        Me.grpGps.Location = New System.Drawing.Point(205, 12)
        Me.grpGps.Name = "grpGps"
        Me.grpGps.Size = New System.Drawing.Size(187, 84)
        Me.grpGps.TabIndex = 6
        Me.grpGps.TabStop = False
        Me.grpGps.Text = "GPS"
        '
        'lblTimeoutGps
        '
        Me.lblTimeoutGps.AutoSize = True
        Me.lblTimeoutGps.Location = New System.Drawing.Point(6, 52)
        Me.lblTimeoutGps.Name = "lblTimeoutGps"
        Me.lblTimeoutGps.Size = New System.Drawing.Size(81, 13)
        Me.lblTimeoutGps.TabIndex = 6
        Me.lblTimeoutGps.Text = "Fix Timeout (m):"
        '
        'nupTimeoutGps
        '
        Me.nupTimeoutGps.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "timeout_gps", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nupTimeoutGps.Location = New System.Drawing.Point(99, 50)
        Me.nupTimeoutGps.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nupTimeoutGps.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupTimeoutGps.Name = "nupTimeoutGps"
        Me.nupTimeoutGps.Size = New System.Drawing.Size(57, 20)
        Me.nupTimeoutGps.TabIndex = 5
        Me.nupTimeoutGps.Value = My.MySettings.Default.timeout_gps
        '
        'nupTGps
        '
        Me.nupTGps.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "read_gps_time", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nupTGps.Location = New System.Drawing.Point(99, 24)
        Me.nupTGps.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nupTGps.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupTGps.Name = "nupTGps"
        Me.nupTGps.Size = New System.Drawing.Size(57, 20)
        Me.nupTGps.TabIndex = 4
        Me.nupTGps.Value = My.MySettings.Default.read_gps_time
        '
        'grpTimeCorrection
        '
        Me.grpTimeCorrection.Controls.Add(Me.Label1)
        Me.grpTimeCorrection.Controls.Add(Me.nupTimeCorrection)
        Me.grpTimeCorrection.Controls.Add(Me.rdbNegTC)
        Me.grpTimeCorrection.Controls.Add(Me.rdbPosTC)
        Me.grpTimeCorrection.Location = New System.Drawing.Point(12, 146)
        Me.grpTimeCorrection.Name = "grpTimeCorrection"
        Me.grpTimeCorrection.Size = New System.Drawing.Size(187, 76)
        Me.grpTimeCorrection.TabIndex = 5
        Me.grpTimeCorrection.TabStop = False
        Me.grpTimeCorrection.Text = "Time Correction"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(143, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ms"
        '
        'nupTimeCorrection
        '
        Me.nupTimeCorrection.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "timeCorrection", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.nupTimeCorrection.Location = New System.Drawing.Point(57, 37)
        Me.nupTimeCorrection.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nupTimeCorrection.Name = "nupTimeCorrection"
        Me.nupTimeCorrection.Size = New System.Drawing.Size(80, 20)
        Me.nupTimeCorrection.TabIndex = 8
        Me.nupTimeCorrection.Value = My.MySettings.Default.timeCorrection
        '
        'rdbNegTC
        '
        Me.rdbNegTC.AutoSize = True
        Me.rdbNegTC.Location = New System.Drawing.Point(6, 42)
        Me.rdbNegTC.Name = "rdbNegTC"
        Me.rdbNegTC.Size = New System.Drawing.Size(28, 17)
        Me.rdbNegTC.TabIndex = 8
        Me.rdbNegTC.TabStop = True
        Me.rdbNegTC.Text = "-"
        Me.rdbNegTC.UseVisualStyleBackColor = True
        '
        'rdbPosTC
        '
        Me.rdbPosTC.AutoSize = True
        Me.rdbPosTC.Location = New System.Drawing.Point(6, 19)
        Me.rdbPosTC.Name = "rdbPosTC"
        Me.rdbPosTC.Size = New System.Drawing.Size(31, 17)
        Me.rdbPosTC.TabIndex = 8
        Me.rdbPosTC.TabStop = True
        Me.rdbPosTC.Text = "+"
        Me.rdbPosTC.UseVisualStyleBackColor = True
        '
        'chkMinimizeStartup
        '
        Me.chkMinimizeStartup.AutoSize = True
        Me.chkMinimizeStartup.Checked = My.MySettings.Default.minimize_at_startup
        Me.chkMinimizeStartup.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "minimize_at_startup", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkMinimizeStartup.Location = New System.Drawing.Point(12, 228)
        Me.chkMinimizeStartup.Name = "chkMinimizeStartup"
        Me.chkMinimizeStartup.Size = New System.Drawing.Size(154, 17)
        Me.chkMinimizeStartup.TabIndex = 7
        Me.chkMinimizeStartup.Text = "Minimize at program startup"
        Me.chkMinimizeStartup.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpTimeCorrection)
        Me.Controls.Add(Me.chkMinimizeStartup)
        Me.Controls.Add(Me.grpGps)
        Me.Controls.Add(Me.grpSync)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpComPort)
        Me.MaximumSize = New System.Drawing.Size(419, 350)
        Me.MinimumSize = New System.Drawing.Size(419, 350)
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.grpComPort.ResumeLayout(False)
        Me.grpComPort.PerformLayout()
        CType(Me.nupBaudRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSync.ResumeLayout(False)
        Me.grpSync.PerformLayout()
        CType(Me.nupTimeUpdateH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupHoursEvery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGps.ResumeLayout(False)
        Me.grpGps.PerformLayout()
        CType(Me.nupTimeoutGps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupTGps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTimeCorrection.ResumeLayout(False)
        Me.grpTimeCorrection.PerformLayout()
        CType(Me.nupTimeCorrection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblComPortSet As System.Windows.Forms.Label
    Friend WithEvents grpComPort As System.Windows.Forms.GroupBox
    Friend WithEvents rdbActCom2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbActCom1 As System.Windows.Forms.RadioButton
    Friend WithEvents ccbCOMimp As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblBaudrate As System.Windows.Forms.Label
    Friend WithEvents nupBaudRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblGpsReadTime As System.Windows.Forms.Label
    Friend WithEvents nupTGps As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpSync As System.Windows.Forms.GroupBox
    Friend WithEvents nupTimeUpdateH As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHours As System.Windows.Forms.Label
    Friend WithEvents nupHoursEvery As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdbSyncMode1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSyncMode0 As System.Windows.Forms.RadioButton
    Friend WithEvents grpGps As System.Windows.Forms.GroupBox
    Friend WithEvents lblTimeoutGps As System.Windows.Forms.Label
    Friend WithEvents nupTimeoutGps As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSyncStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinimizeStartup As System.Windows.Forms.CheckBox
    Friend WithEvents rdbManual As System.Windows.Forms.RadioButton
    Friend WithEvents grpTimeCorrection As System.Windows.Forms.GroupBox
    Friend WithEvents rdbNegTC As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPosTC As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nupTimeCorrection As System.Windows.Forms.NumericUpDown
End Class
