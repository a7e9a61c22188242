' Keeps the system clock in step with a GPS receiver on a serial port. A polling timer reads the
' port and takes time, date, fix state and satellite count from GGA and RMC sentences into shared
' fields, then shows the GPS time. When a sync has been requested and the receiver has a fix, it
' writes that time to the system clock. Requests come from the button, from startup, or from an
' hourly check that follows the auto-sync settings. Each request starts a timeout that clears it
' if no sync happens, and settings decide whether the port stays open or is opened only for a
' sync.
Imports GPSTSYNC.frmSettings
Imports Microsoft.Win32
Imports System.Threading




Public Class mainFrm

    Private WithEvents serial As New IO.Ports.SerialPort
    Private dataGps As String
    ''' <summary>
    ''' Hold the last read split on "$" into sentences and the current sentence split on "," into
    ''' fields.
    ''' </summary>
    Private NMEA_part(), NMEA_line() As String
    Private hours_new As String
    Private minutes_new As String
    Private seconds_new As String
    Private days_new As String
    Private months_new As String
    Private years_new As String
    ''' <summary>
    ''' Raw time (hhmmss) and date (ddmmyy) fields from the latest GGA or RMC sentence; they persist
    ''' across ticks and are cleared each time the port is opened.
    ''' </summary>
    Private timeGps As String
    Private dateGps As String
    Private GpsSatNumber As String
    Private GpsConState As Boolean
    Private index As Integer
    ''' <summary>
    ''' Set by sync_date_time_cmd and cleared by gps_state_reset; while it is set, the next tick
    ''' that has a fix writes the system clock.
    ''' </summary>
    Private syncTimeRequest As String = False
    ''' <summary>
    ''' Hour seen by the previous system-clock tick; the auto-sync checks run only when the current
    ''' hour differs from it.
    ''' </summary>
    Private last_hour As Byte
    ''' <summary>
    ''' Number of hour changes counted in every-x-hours mode, reset to zero after each sync it
    ''' triggers.
    ''' </summary>
    Private count_hours As Byte

    Private Sub mainFrm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Hidden during Load, the window would be shown again when Load ends.
        If My.Settings.minimize_at_startup = True Then
            btnMinimize.PerformClick()
        End If
    End Sub

    Private Sub mainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' read_gps_time is in seconds and timeout_gps in minutes, so a setting of 2 gives
        ' intervals of 2000 ms and 120000 ms.
        tmrDataUpdate.Interval = Convert.ToInt32(My.Settings.read_gps_time * 1000)
        tmrSyncTimeout.Interval = Convert.ToInt32(My.Settings.timeout_gps * 60000)

        last_hour = DateTime.Now.Hour
        lblGpsPortView.Text = My.Settings.com_port

        view_system_date_time()
        tmrSystemTimeUpdate.Start()
        reset_all_view()
        view_last_result("Program start")

        ' The port opens at startup when it is not limited to sync periods, or when a startup sync
        ' is about to use it.
        If My.Settings.active_com_only_sync = False Or My.Settings.sync_at_startup = True Then
            open_gps_com()
        End If

        If My.Settings.sync_at_startup = True Then
            sync_date_time_cmd()
        End If


    End Sub

    ''' <summary>
    ''' Because text is ByRef, a caller passing a variable gets the timestamped text back. Any
    ''' exception from setting either control's text is ignored.
    ''' </summary>
    Public Sub view_last_result(ByRef text As String)
        Try
            text = DateTime.Now & " " & text
            txtLastResult.Text = text
            ntfIcnGPSTsync.Text = "GPS TSync - " & text
        Catch
        End Try
    End Sub


    Private Sub mainFrm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        close_gps_com()

    End Sub


    Private Sub tmrDataUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDataUpdate.Tick

        ' Stopped while a tick runs, so a slow read or parse cannot overlap the next tick. The
        ' Finally block restarts it only if the port is still open, so a reset that closes the
        ' port also ends polling.
        tmrDataUpdate.Stop()

        Try
            dataGps = serial.ReadExisting()

            If dataGps <> "" Then
                NMEA_line = dataGps.Split("$")
                ' The first piece (text before the first "$") and the last piece (possibly a
                ' sentence cut off mid-read) are skipped. For example,
                ' "xx$GPGGA,...$GPRMC,...$GPG" splits into four pieces, and only pieces 1 and 2
                ' are checked.
                For index = 1 To NMEA_line.Length - 2
                    If NMEA_line(index).Contains("GPGGA") Then

                        NMEA_part = NMEA_line(index).Split(",")

                        ' Only a complete GGA sentence of 15 fields is used: field 6 is the fix
                        ' quality, where 0 means no fix, and field 7 is the satellite count.
                        If NMEA_part.Length = 15 Then

                            If Val(NMEA_part(6)) > 0 Then
                                GpsConState = True
                            Else
                                GpsConState = False
                            End If

                            timeGps = NMEA_part(1)
                            GpsSatNumber = NMEA_part(7)

                        End If

                    ElseIf NMEA_line(index).Contains("GPRMC") Then

                        NMEA_part = NMEA_line(index).Split(",")

                        ' An RMC sentence is used only if it has exactly 13 fields; field 9 holds
                        ' the date as ddmmyy.
                        If NMEA_part.Length = 13 Then

                            timeGps = NMEA_part(1)
                            dateGps = NMEA_part(9)

                        End If

                    End If

                Next index
            End If

            If serial.IsOpen Then
                ' Dropping unread bytes means the next tick sees only data that arrived after this
                ' one.
                serial.DiscardInBuffer()
            End If

            dataGps = String.Empty

            ' A time field such as "083015.00" gives "08", "30" and "15"; any fractional seconds
            ' are ignored.
            hours_new = Mid(timeGps, 1, 2)
            minutes_new = Mid(timeGps, 3, 2)
            seconds_new = Mid(timeGps, 5, 2)

            days_new = Mid(dateGps, 1, 2)
            months_new = Mid(dateGps, 3, 2)
            years_new = Mid(dateGps, 5, 2)

            ' Until both a time and a date have been received, the tick ends here and a pending
            ' sync waits for a later tick, or for the timeout.
            If timeGps = "" Or dateGps = "" Then Exit Sub
            ' Non-numeric fields make ParseExact throw, which lands in the Catch below and cancels
            ' any pending sync.
            Dim new_datetime As Date = UTC_To_Local_time(days_new, months_new, years_new, hours_new, minutes_new, seconds_new)
            view_date_time(new_datetime)

            NumSatView.Text = GpsSatNumber

            If GpsConState = True Then
                ConGpsStateView.Text = "FIX OK"

                ' The clock is written only when the system minute is between 1 and 58; at minute
                ' 0 or 59 a pending request waits for a later tick, if the timeout has not fired
                ' first.
                If syncTimeRequest And DateTime.Now.Minute > 0 And DateTime.Now.Minute < 59 Then 'se è richiesto il trasferimento, sono presenti tutte le info e il minuto è diverso da o e diverso da 59
                    change_system_datetime(new_datetime)   'avvio processo di modifica data esatta
                    gps_state_reset()
                    view_last_result("Time sync OK!")
                End If

            Else
                ConGpsStateView.Text = "WAITING FIX"
            End If

        Catch
            gps_state_reset()
            view_last_result("Error change time!")
        Finally

            If serial.IsOpen Then
                tmrDataUpdate.Start()
            End If

        End Try

    End Sub

    Private Function UTC_To_Local_time(ByRef day_set As String, ByRef month_set As String, ByRef year_set As String, ByRef hours_set As String, ByRef minutes_set As String, ByRef seconds_set As String)

        ' The text is built as day/month/two-digit-year and read in that order, whatever the culture.
        Dim new_date As Date = Date.SpecifyKind(Date.ParseExact(day_set & "/" & month_set & "/" & year_set & " " & hours_set & ":" & minutes_set & ":" & seconds_set, "dd/MM/yy HH:mm:ss", Globalization.CultureInfo.InvariantCulture), DateTimeKind.Utc)
        ' The two-digit year was mapped to a century by the invariant culture's calendar before
        ' this conversion to local time.
        new_date = Date.SpecifyKind(new_date.ToLocalTime, DateTimeKind.Local)
        Return new_date

    End Function

    Private Sub change_system_datetime(ByRef new_datetime As DateTime)

        Microsoft.VisualBasic.Today = new_datetime 'invio comando modifica data a device

        ' timeCorrection is in milliseconds and timeCorrectionPos chooses its sign; for example,
        ' 250 with the flag off sets the clock 250 ms earlier than the GPS time.
        If My.Settings.timeCorrectionPos = True Then 'invio comando modifica ora a device con correzione
            Microsoft.VisualBasic.TimeOfDay = new_datetime.AddMilliseconds(My.Settings.timeCorrection)
        Else
            Microsoft.VisualBasic.TimeOfDay = new_datetime.AddMilliseconds(My.Settings.timeCorrection * -1)
        End If

    End Sub

    Private Sub btnSyncNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyncNow.Click

        sync_date_time_cmd()

    End Sub

    Private Sub sync_date_time_cmd()

        If serial.IsOpen = False Then
            open_gps_com()
        End If

        syncTimeRequest = True 'imposto la richiesta di modifica della data
        ' Stopping before starting restarts the timeout from its full interval, so each new
        ' request gets the whole time.
        tmrSyncTimeout.Stop()
        tmrSyncTimeout.Start()

    End Sub


    Private Sub open_gps_com()

        Try

            ' The port is closed first because its settings cannot be changed while it is open.
            If serial.IsOpen Then
                serial.Close()
            End If

            With serial
                .PortName = My.Settings.com_port
                .BaudRate = Convert.ToInt32(My.Settings.baud_rate)
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .ReadBufferSize = 10000
            End With

            ' A time and date read before the port was opened again may be hours old.
            timeGps = String.Empty
            dateGps = String.Empty

            serial.Open()

            tmrDataUpdate.Start()

        Catch
            ' If opening fails, the polling timer is not started, so no ticks run until a later
            ' open succeeds.
            ConGpsStateView.Text = "COM ERROR"
        End Try

    End Sub

    Private Sub close_gps_com()

        Try

            reset_all_view()

            If serial.IsOpen Then
                tmrDataUpdate.Stop()
                serial.DiscardInBuffer()
                serial.Close()
            End If

        Catch

        End Try


    End Sub

    Private Sub view_date_time(ByVal dateTimeView As DateTime)

        Dim hoursView As String = ""
        Dim minutesView As String = ""
        Dim daysView As String
        Dim monthsView As String

        ' Hour, minute, day and month are padded to two digits, so 9:05 shows as "09:05"; the year
        ' is shown in full.
        If dateTimeView.Hour < 10 Then
            hoursView = "0"
        End If
        hoursView &= dateTimeView.Hour

        If dateTimeView.Minute < 10 Then
            minutesView = "0"
        End If
        minutesView &= dateTimeView.Minute

        daysView = ""
        If dateTimeView.Day < 10 Then
            daysView = "0"
        End If
        daysView &= dateTimeView.Day

        monthsView = ""
        If dateTimeView.Month < 10 Then
            monthsView = "0"
        End If
        monthsView &= dateTimeView.Month

        lblTimeGPSView.Text = hoursView & ":" & minutesView 'view time
        lblDateGPSView.Text = daysView & "/" & monthsView & "/" & dateTimeView.Year ' view date

    End Sub

    Private Sub reset_all_view()
        lblDateGPSView.Text = "--/--/----"
        lblTimeGPSView.Text = "--:--"
        ConGpsStateView.Text = "IDLE"
        NumSatView.Text = "--"
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        frmSettings.Show()
    End Sub

    Private Sub view_system_date_time()

        Dim hoursView As String = ""
        Dim minutesView As String = ""
        Dim daysView As String
        Dim monthsView As String

        If DateTime.Now.Hour < 10 Then
            hoursView = "0"
        End If
        hoursView &= DateTime.Now.Hour

        If DateTime.Now.Minute < 10 Then
            minutesView = "0"
        End If
        minutesView &= DateTime.Now.Minute

        daysView = ""
        If DateTime.Now.Day < 10 Then
            daysView = "0"
        End If
        daysView &= DateTime.Now.Day

        monthsView = ""
        If DateTime.Now.Month < 10 Then
            monthsView = "0"
        End If
        monthsView &= DateTime.Now.Month

        lblTimeSystemView.Text = hoursView & ":" & minutesView 'view time
        lblDateSystemView.Text = daysView & "/" & monthsView & "/" & DateTime.Now.Year ' view date

    End Sub


    Private Sub tmrSystemTimeUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSystemTimeUpdate.Tick

        ' Stopped during the tick and restarted at its end, so the hour check and the display
        ' update never overlap.
        tmrSystemTimeUpdate.Stop()
        If DateTime.Now.Hour <> last_hour Then

            last_hour = DateTime.Now.Hour

            If My.Settings.mode_auto_sync = 1 Then 'se settato ogni x ore

                ' The count starts from the hour at Load, so with every_hour_set at 3 the first
                ' sync comes at the third hour boundary after startup.
                count_hours += 1

                If count_hours >= My.Settings.every_hour_set Then

                    count_hours = 0 'azzeramento conteggio ore
                    sync_date_time_cmd()

                End If

            ElseIf My.Settings.mode_auto_sync = 2 Then 'se settato a ora specifica

                ' Hour changes are seen once per hour, so this fires once a day, at the first tick
                ' of the set hour.
                If DateTime.Now.Hour = My.Settings.spec_time_h_set Then

                    sync_date_time_cmd()

                End If

            End If

        End If


        view_system_date_time()
        tmrSystemTimeUpdate.Start()

    End Sub

    ''' <summary>
    ''' Ends a sync attempt on success, error or timeout, and closes the port only when it is meant
    ''' to be open just for syncing.
    ''' </summary>
    Public Sub gps_state_reset()
        tmrSyncTimeout.Stop()

        If My.Settings.active_com_only_sync = True Then
            close_gps_com()
        End If
        syncTimeRequest = False

    End Sub

    Private Sub tmrSyncTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSyncTimeout.Tick


        ' Fires only when no sync completed within timeout_gps minutes of the latest request.
        gps_state_reset()
        view_last_result("Error! Timeout GPS.")


    End Sub

    Private Sub ntfIcnGPSTsync_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ntfIcnGPSTsync.MouseClick

        ' Shows the window again and hides the tray icon, undoing btnMinimize_Click.
        ShowInTaskbar = True
        Me.Visible = True
        ntfIcnGPSTsync.Visible = False

    End Sub

    Private Sub btnMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimize.Click


        ShowInTaskbar = False
        Me.Visible = False
        ntfIcnGPSTsync.Visible = True


    End Sub

    Private Sub lblLinkAbout_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLinkAbout.LinkClicked
        AboutBox1.Show()
    End Sub

End Class
