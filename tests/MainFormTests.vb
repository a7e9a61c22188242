Imports System.Globalization
Imports System.Reflection

Public Class MainFormTests
    Inherits FormTest

    ''' <summary>
    ''' No ReceiverLine links this path, so opening it fails; tests use it when they need no data
    ''' from a receiver.
    ''' </summary>
    Private Const UnopenablePort As String = "/dev/ttyUSB-none"

    <Fact>
    Public Sub StartShowsSystemTimePortAndStartAndClosingClosesThePort()
        ' At 10:20:00 the shown system date and time cannot change minute between the form's load
        ' and the asserts below.
        MoveClockTo(NextTime(10, 20, 0))
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
            main.Show()
            Assert.Equal(ShownDate(Date.Now), main.lblDateSystemView.Text)
            Assert.Equal(ShownTime(Date.Now), main.lblTimeSystemView.Text)
            Assert.Equal(line.Port, main.lblGpsPortView.Text)
            Assert.EndsWith(" Program start", main.txtLastResult.Text)
            Assert.True(WaitFor(Function() main.ConGpsStateView.Text = "FIX OK"))
            main.Close()
            ' socat ends only when the program closes its end of the link, so closing the form
            ' must close the port.
            Assert.True(WaitFor(Function() line.Closed))
        End Using
    End Sub

    <Fact>
    Public Sub StartWithAPortThatCannotBeOpenedShowsComError()
        UseSettings(UnopenablePort)
        Forms.mainFrm.Show()
        Assert.Equal("COM ERROR", Forms.mainFrm.ConGpsStateView.Text)
    End Sub

    <Fact>
    Public Sub GpsReadingShowsLocalGpsTimeFixAndSatellites()
        ' With month first in this culture, a date parsed through the culture would take the
        ' sentence's day as the month; the form must still show the GPS date.
        CultureInfo.CurrentCulture = New CultureInfo("en-US") 'reads month/day/year
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
            main.Show()
            Assert.True(WaitFor(Function() main.ConGpsStateView.Text = "FIX OK"))
            ' GpsTime is the sentences' UTC time converted to local, so this checks that the form
            ' shows local time, not the UTC fields as sent.
            Assert.Equal(ShownDate(GpsTime), main.lblDateGPSView.Text)
            Assert.Equal(ShownTime(GpsTime), main.lblTimeGPSView.Text)
            Assert.Equal("08", main.NumSatView.Text)
            line.Sentences = NoFixSentences
            ' With no fix flagged, the state falls back from FIX OK to WAITING FIX while the port
            ' stays open.
            Assert.True(WaitFor(Function() main.ConGpsStateView.Text = "WAITING FIX"))
        End Using
    End Sub

    <Fact>
    Public Sub SyncNowSetsGpsDateAndTimeMovedByTheCorrectionWithItsSign()
        MoveClockTo(NextTime(10, 20, 0))
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            Settings.timeCorrection = 500
            Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
            main.Show()
            Assert.True(WaitFor(Function() main.ConGpsStateView.Text = "FIX OK"))
            main.btnSyncNow.PerformClick()
            Assert.True(WaitFor(Function() main.txtLastResult.Text.EndsWith(" Time sync OK!")))
            Settings.timeCorrectionPos = False
            main.btnSyncNow.PerformClick()
            ' Four lines, each ending in a line feed, split into five parts with the last one
            ' empty, so both syncs have written their date and time.
            Assert.True(WaitFor(Function() SystemClock.ToString().Split(CChar(vbLf)).Length = 5))
            ' Both times come from the sentences' own time, GpsTime, moved by the correction, not
            ' from when each sync ran; dropping carriage returns keeps the comparison independent
            ' of the line end.
            Assert.Equal("Today " & GpsTime.ToString("yyyy-MM-dd") & vbLf &
                         "TimeOfDay " & GpsTime.AddMilliseconds(500).ToString("HH:mm:ss.fff") & vbLf &
                         "Today " & GpsTime.ToString("yyyy-MM-dd") & vbLf &
                         "TimeOfDay " & GpsTime.AddMilliseconds(-500).ToString("HH:mm:ss.fff") & vbLf,
                         SystemClock.ToString().Replace(vbCr, ""))
        End Using
    End Sub

    <Fact>
    Public Sub SyncWithPortOnlyOnSyncOpensThePortForTheSyncAndClosesItAfter()
        MoveClockTo(NextTime(10, 20, 0))
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            Settings.active_com_only_sync = True
            Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
            main.Show()
            ' The wait's result is ignored: it only gives the state two seconds to leave IDLE
            ' before the assert that it has not.
            WaitFor(Function() main.ConGpsStateView.Text <> "IDLE", 2)
            Assert.Equal("IDLE", main.ConGpsStateView.Text)
            main.btnSyncNow.PerformClick()
            Assert.True(WaitFor(Function() main.txtLastResult.Text.EndsWith(" Time sync OK!")))
            Assert.True(WaitFor(Function() line.Closed))
            Assert.Equal("IDLE", main.ConGpsStateView.Text)
        End Using
        'Opened again, the port first gives a time without a date: the sync waits for a date read
        'since then.
        Using line As New ReceiverLine()
            line.Sentences = FixSentences.Remove(FixSentences.IndexOf("$GPRMC"))
            ' No UseSettings here: the new line takes the same process-named path, which the
            ' stored port still names.
            Forms.mainFrm.btnSyncNow.PerformClick()
            WaitFor(Function() line.Closed, 3)
            Assert.False(line.Closed)
            line.Sentences = FixSentences
            Assert.True(WaitFor(Function() line.Closed))
            ' Five parts are the two lines of the first sync and the two of this one; the wait
            ' without a date set nothing.
            Assert.Equal(5, SystemClock.ToString().Split(CChar(vbLf)).Length)
        End Using
    End Sub

    <Fact>
    Public Sub SyncWithoutFixEndsInTimeoutAfterTheFixTimeout()
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            line.Sentences = NoFixSentences
            Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
            main.Show()
            Assert.True(WaitFor(Function() main.ConGpsStateView.Text = "WAITING FIX"))
            main.btnSyncNow.PerformClick()
            ' With timeout_gps 1 from UseSettings, no timeout has come 50 s after the click, but
            ' one has after 11 s more, which fits a one-minute limit measured on the clock.
            MoveClockTo(Date.Now.AddSeconds(50))
            WaitFor(Function() False, 2)
            Assert.False(main.txtLastResult.Text.EndsWith(" Error! Timeout GPS."))
            MoveClockTo(Date.Now.AddSeconds(11))
            Assert.True(WaitFor(Function() main.txtLastResult.Text.EndsWith(" Error! Timeout GPS.")))
            Assert.Empty(SystemClock.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub SyncAtStartupSyncsOnLoad()
        MoveClockTo(NextTime(10, 20, 0))
        Using line As New ReceiverLine()
            UseSettings(line.Port)
            Settings.sync_at_startup = True
            Forms.mainFrm.Show()
            Assert.True(WaitFor(Function() Forms.mainFrm.txtLastResult.Text.EndsWith(" Time sync OK!")))
        End Using
    End Sub

    'Moves the clock to the next change of hour and tells whether a sync was asked for then.
    Private Function SyncAskedAtChangeOfHour(ByVal main As GPSTSYNC.mainFrm) As Boolean
        ' The hour is read before moving, so 10:20 leads to 10:59:59 and the wait ends when the
        ' form shows 11:00; at hour 23 the next day's 00:00 is awaited.
        Dim hour As Integer = Date.Now.Hour
        MoveClockTo(NextTime(hour, 59, 59))
        Assert.True(WaitFor(Function() main.lblTimeSystemView.Text = ShownTime(Date.Today.AddHours(hour + 1))))
        ' A running timeout timer marks a sync asked for; with no data on the unopenable port,
        ' none can finish before this check.
        Return main.tmrSyncTimeout.Enabled
    End Function

    'From 10:20 the hour changes to 11, then 12: every 2 hours and at hour 12 both ask at the second.
    <Theory>
    <InlineData(1, 2, 0)>
    <InlineData(2, 1, 12)>
    Public Sub ScheduledSyncIsAskedOnlyAtItsChangeOfHour(ByVal mode As Integer, ByVal everyHours As Integer, ByVal atHour As Integer)
        MoveClockTo(NextTime(10, 20, 0))
        UseSettings(UnopenablePort)
        ' Mode 0 is manual, and modes 1 and 2 are the two automatic modes, matching the settings
        ' dialog's rdbSyncMode0 and rdbSyncMode1.
        Settings.mode_auto_sync = mode
        Settings.every_hour_set = everyHours
        Settings.spec_time_h_set = atHour
        Forms.mainFrm.Show()
        Assert.False(SyncAskedAtChangeOfHour(Forms.mainFrm))
        Assert.True(SyncAskedAtChangeOfHour(Forms.mainFrm))
    End Sub

    <Fact>
    Public Sub MinimizeHidesTheWindowInTheTrayAndTheIconsClickShowsIt()
        UseSettings(UnopenablePort)
        Settings.minimize_at_startup = True
        Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
        main.Show()
        Assert.True(WaitFor(Function() Not main.Visible))
        Assert.True(main.ntfIcnGPSTsync.Visible)
        ' NotifyIcon raises no click from public code, so its protected OnMouseClick is called by
        ' reflection with one left click.
        GetType(NotifyIcon).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main.ntfIcnGPSTsync, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        WaitFor(Function() Not main.Visible, 1)
        Assert.True(main.Visible)
        Assert.False(main.ntfIcnGPSTsync.Visible)
        main.btnMinimize.PerformClick()
        Assert.False(main.Visible)
        Assert.True(main.ntfIcnGPSTsync.Visible)
    End Sub

    <Fact>
    Public Sub AboutLinkShowsTitleAndVersion()
        UseSettings(UnopenablePort)
        Dim main As GPSTSYNC.mainFrm = Forms.mainFrm
        main.Show()
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main.lblLinkAbout, {New LinkLabelLinkClickedEventArgs(main.lblLinkAbout.Links(0))})
        Dim about As GPSTSYNC.AboutBox1 = Forms.AboutBox1
        Assert.True(about.Visible)
        Assert.Equal("GPS TSync", about.LabelTitle.Text)
        Assert.Equal("Version 1.0.0.0", about.LabelVersion.Text)
        about.OKButton.PerformClick()
        ' The box is shown modeless, or the reflective click would not have returned, and Close
        ' disposes a modeless form.
        Assert.True(about.IsDisposed)
    End Sub

End Class
