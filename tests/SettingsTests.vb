''' <summary>
''' Opens the settings dialog from the main form and checks that it shows the stored mode, port
''' choice and correction sign in its radio buttons, and that it lists the receiver line's port. It
''' also checks that Cancel undoes an edit.
''' </summary>
Public Class SettingsTests
    Inherits FormTest

    'Opens the settings dialog with the main form's button, as a user does.
    Private Function OpenSettings() As GPSTSYNC.frmSettings
        Forms.mainFrm.Show()
        Forms.mainFrm.btnSettings.PerformClick()
        ' btnSettings shows the default frmSettings without blocking, so the same instance is
        ' returned while it is open.
        Return Forms.frmSettings
    End Function

    <Fact>
    Public Sub DialogLoadsTheSettingsAndListsTheSerialPorts()
        Using line As New ReceiverLine()
            For mode As Integer = 0 To 2
                UseSettings(line.Port)
                Settings.mode_auto_sync = mode
                Settings.active_com_only_sync = (mode = 1)
                Settings.timeCorrectionPos = (mode <> 1)
                Dim dialog As GPSTSYNC.frmSettings = OpenSettings()
                Assert.Equal({mode = 0, mode = 1, mode = 2}, {dialog.rdbManual.Checked, dialog.rdbSyncMode0.Checked, dialog.rdbSyncMode1.Checked})
                Assert.Equal({mode <> 1, mode = 1}, {dialog.rdbActCom1.Checked, dialog.rdbActCom2.Checked})
                Assert.Equal({mode <> 1, mode = 1}, {dialog.rdbPosTC.Checked, dialog.rdbNegTC.Checked})
                Assert.Contains(line.Port, dialog.ccbCOMimp.Items.Cast(Of String)())
                Assert.Equal(line.Port, dialog.ccbCOMimp.Text)
                dialog.Close()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CancelDiscardsTheEdits()
        ' Reload drops values left in memory by earlier tests, so saved is the stored baud rate.
        Settings.Reload()
        Dim saved As Decimal = Settings.baud_rate
        Dim dialog As GPSTSYNC.frmSettings = OpenSettings()
        dialog.nupBaudRate.Value = saved + 100
        ' The edit reaches the settings at once, before any OK, so Cancel must put the old value
        ' back.
        Assert.Equal(saved + 100, Settings.baud_rate)
        dialog.btnCancel.PerformClick()
        Assert.Equal(saved, Settings.baud_rate)
        Assert.True(dialog.IsDisposed)
    End Sub

End Class
