'Stand-in for the operating system's clock, where the program is built elsewhere than on Windows
'(src/GPSTSYNC.vbproj): Mono's run-time refuses to set the date and the time of day. It changes
'nothing on this machine; it writes the date, or the time with milliseconds, that it is handed
'to standard output, one line each.
Namespace Global.Microsoft.VisualBasic

    Friend Module SystemClock

        Friend WriteOnly Property Today() As Date
            Set(ByVal value As Date)
                Console.WriteLine("Today " & value.ToString("yyyy-MM-dd"))
            End Set
        End Property

        Friend WriteOnly Property TimeOfDay() As Date
            Set(ByVal value As Date)
                Console.WriteLine("TimeOfDay " & value.ToString("HH:mm:ss.fff"))
            End Set
        End Property

    End Module

End Namespace
