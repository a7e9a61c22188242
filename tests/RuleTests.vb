'The rules that reading and syncing rest on.
Public Class RuleTests
    Inherits FormTest

    <Fact>
    Public Sub OnlyWholeSentencesWithTheirFieldCountsAreRead()
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            ' The first sentence lacks its leading $, and the 05 GGA and the second RMC each have
            ' one field fewer; the asserts below show that only the 07 count is ever shown.
            line.Sentences =
                "GPGGA,123519.00,4807.038,N,01131.000,E,1,11,0.9,545.4,M,46.9,M,,*61" & vbCrLf &
                "$GPGGA,123519.00,4807.038,N,01131.000,E,1,07,0.9,545.4,M,46.9,M,,*66" & vbCrLf &
                "$GPGGA,123519.00,4807.038,N,01131.000,E,1,05,0.9,545.4,M,46.9,M,*48" & vbCrLf &
                "$GPRMC,123519.00,A,4807.038,N,01131.000,E,022.4,084.4,150626,003.1,W,A*20" & vbCrLf &
                "$GPRMC,123519.00,A,4807.038,N,01131.000,E,022.4,084.4,160726,003.1,W*4F" & vbCrLf &
                "$GPGGA,123519.00,4807.038,N,01131.000,E,1,12,0.9,545.4,M,46.9,M,,*62" & vbCrLf
            Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
            main.Show()
            Assert.True(WaitFor(Function() main.NumSatView.Text <> "--"))
            ' For three seconds, about twelve rounds of the sentences, the count must stay 07; the
            ' wait's result is ignored.
            WaitFor(Function() main.NumSatView.Text <> "07", 3)
            Assert.Equal("07", main.NumSatView.Text)
            ' The date is that of the first RMC; the second, one field short, carries another day.
            Assert.Equal(ShownDate(GpsTime), main.lblDateGPSView.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PendingSyncWaitsUntilADateHasCome()
        MoveClockTo(NextTime(10, 20, 0))
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            ' Renaming the RMC sentence leaves time and fix but no date.
            line.Sentences = FixSentences.Replace("$GPRMC", "$GPXXX")
            Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
            main.Show()
            main.btnSyncNow.PerformClick()
            ' Three seconds pass with no result, yet the timeout timer still runs: the sync is
            ' pending, not failed.
            WaitFor(Function() False, 3)
            Assert.EndsWith(" Program start", main.txtLastResult.Text)
            Assert.True(main.tmrSyncTimeout.Enabled)
            line.Sentences = FixSentences
            Assert.True(WaitFor(Function() main.txtLastResult.Text.EndsWith(" Time sync OK!")))
        End Using
    End Sub

    <Fact>
    Public Sub PendingSyncWaitsWhileTheLocalMinuteIs59Or0()
        ' At 10:59:00 the local minute is 59; timeout_gps 5 keeps the pending sync alive through
        ' the move of more than two minutes to 11:01.
        MoveClockTo(NextTime(10, 59, 0))
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            Settings.timeout_gps = 5
            Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
            main.Show()
            Assert.True(WaitFor(Function() main.ConGpsStateView.Text = "FIX OK"))
            main.btnSyncNow.PerformClick()
            WaitFor(Function() False, 2)
            ' At 11:00:00 the minute is 0, so the sync still waits; at 11:01 below it goes ahead.
            MoveClockTo(NextTime(11, 0, 0))
            WaitFor(Function() False, 2)
            Assert.EndsWith(" Program start", main.txtLastResult.Text)
            Assert.True(main.tmrSyncTimeout.Enabled)
            MoveClockTo(NextTime(11, 1, 0))
            Assert.True(WaitFor(Function() main.txtLastResult.Text.EndsWith(" Time sync OK!")))
        End Using
    End Sub

End Class
