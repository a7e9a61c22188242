Imports System.Globalization
Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'What the tests share: the program's forms and settings, the fake clock that tests/run starts
'(libfaketime, its offset in the file named by GPSTSYNC_CLOCK) and the receiver's serial line.
Friend Module Harness

    Friend Const FixSentences As String =
        "$GPGGA,123519.00,4807.038,N,01131.000,E,1,08,0.9,545.4,M,46.9,M,,*69" & vbCrLf &
        "$GPRMC,123519.00,A,4807.038,N,01131.000,E,022.4,084.4,150626,003.1,W,A*20" & vbCrLf &
        "$GPVTG,084.4,T,,M,022.4,N,041.5,K,A*01" & vbCrLf

    Friend Const NoFixSentences As String =
        "$GPGGA,123519.00,,,,,0,00,,,M,,M,,*45" & vbCrLf &
        "$GPRMC,123519.00,V,,,,,,,150626,,,N*76" & vbCrLf &
        "$GPVTG,,T,,M,,N,,K,N*2C" & vbCrLf

    'The UTC time and date of the sentences above, in the local time that the program shows.
    Friend ReadOnly GpsTime As Date = New Date(2026, 6, 15, 12, 35, 19, DateTimeKind.Utc).ToLocalTime()

    Private clockOffset As Double

    Friend ReadOnly Property Forms() As Global.GPSTSYNC.My.MyProject.MyForms
        Get
            Return Global.GPSTSYNC.My.MyProject.Forms
        End Get
    End Property

    Friend ReadOnly Property Settings() As Global.GPSTSYNC.My.MySettings
        Get
            Return Global.GPSTSYNC.My.MySettings.Default
        End Get
    End Property

    'The settings a test starts from, in memory only: no test saves them.
    Friend Sub UseSettings(ByVal port As String)
        Settings.com_port = port
        Settings.active_com_only_sync = False
        Settings.read_gps_time = 1
        Settings.timeout_gps = 1
        Settings.mode_auto_sync = 0
        Settings.every_hour_set = 1
        Settings.spec_time_h_set = 0
        Settings.timeCorrection = 0
        Settings.timeCorrectionPos = True
        Settings.sync_at_startup = False
        Settings.minimize_at_startup = False
    End Sub

    'Runs the message loop until the condition holds or the seconds pass, and returns the condition.
    Friend Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If watch.Elapsed.TotalSeconds > seconds Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    'The next local time of day hh:mm:ss, at least a second from now.
    Friend Function NextTime(ByVal hour As Integer, ByVal minute As Integer, ByVal second As Integer) As Date
        Dim time As Date = Date.Today.Add(New TimeSpan(hour, minute, second))
        Return If(time > Date.Now.AddSeconds(1), time, time.AddDays(1))
    End Function

    'Moves the fake clock forward to the given local time: the program's timers go by it.
    Friend Sub MoveClockTo(ByVal time As Date)
        clockOffset += (time.ToUniversalTime() - Date.UtcNow).TotalSeconds
        File.WriteAllText(Environment.GetEnvironmentVariable("GPSTSYNC_CLOCK"), clockOffset.ToString("+0.000;-0.000", CultureInfo.InvariantCulture))
    End Sub

    Friend Function ShownDate(ByVal time As Date) As String
        Return time.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    Friend Function ShownTime(ByVal time As Date) As String
        Return time.ToString("HH:mm", CultureInfo.InvariantCulture)
    End Function

End Module

'The receiver's line as the GPS receiver stand-in makes it (socat, stubs/gps-receiver.py): the program
'opens Port, and a thread of the test writes Sentences to the other end four times a second.
Friend NotInheritable Class ReceiverLine
    Implements IDisposable

    Friend ReadOnly Port As String = "/dev/ttyUSB-test" & Process.GetCurrentProcess().Id
    Friend Sentences As String = FixSentences
    Private ReadOnly feed As String = Path.Combine(Path.GetTempPath(), "gps-test-feed-" & Process.GetCurrentProcess().Id)
    Private ReadOnly socat As Process
    Private ReadOnly sender As Thread
    Private stopping As Boolean

    Friend Sub New()
        Dim start As New ProcessStartInfo("socat", "-t 0 pty,raw,echo=0,wait-slave,link=" & Port & " pty,raw,echo=0,link=" & feed)
        start.UseShellExecute = False
        start.EnvironmentVariables.Remove("LD_PRELOAD")
        socat = Process.Start(start)
        WaitFor(Function() File.Exists(Port))
        sender = New Thread(AddressOf Send)
        sender.Start()
    End Sub

    'socat ends once the program has opened the port and closed it again.
    Friend ReadOnly Property Closed() As Boolean
        Get
            Return socat.HasExited
        End Get
    End Property

    Private Sub Send()
        Try
            Do Until File.Exists(feed) OrElse stopping
                Thread.Sleep(20)
            Loop
            Using line As New FileStream(feed, FileMode.Open, FileAccess.Write)
                Do Until stopping OrElse socat.HasExited
                    Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(Sentences)
                    line.Write(bytes, 0, bytes.Length)
                    line.Flush()
                    Thread.Sleep(250)
                Loop
            End Using
        Catch ex As IOException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        stopping = True
        If Not socat.HasExited Then socat.Kill()
        socat.WaitForExit()
        sender.Join()
        File.Delete(Port)
        File.Delete(feed)
    End Sub

End Class

'Each test closes the forms it opened and gets a fresh copy of what the clock stand-in writes.
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly SystemClock As New StringWriter
    Private ReadOnly culture As CultureInfo = CultureInfo.CurrentCulture

    Protected Sub New()
        Console.SetOut(SystemClock)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
            form.Dispose()
        Next
        CultureInfo.CurrentCulture = culture
    End Sub

End Class
