#!/usr/bin/env python3
"""Stand-in for a GPS receiver on a serial port, to run the program on a machine without one.

socat makes a pseudo-terminal pair: the program's end is a serial port that the settings list
(--port, /dev/ttyUSB-gps by default) and this sender writes to the other end, once a second, a GGA,
an RMC and a VTG sentence (NMEA 2.3) with the UTC time and date of this machine's clock moved by
--offset seconds. It sends a fix and --satellites satellites, or with --no-fix no fix (GGA quality 0,
RMC status V, time and date still sent); the signal USR1 switches between the two. When the program
closes the port socat ends, and what a receiver sends meanwhile is lost as on a real line; socat is
then started again. Mono opens the port only with stubs/ptyserial.so preloaded (see ptyserial.c).
"""
import argparse
import datetime
import os
import signal
import subprocess
import sys
import time

parser = argparse.ArgumentParser(description="Sends NMEA sentences on a pseudo-terminal serial port.")
parser.add_argument("--port", default="/dev/ttyUSB-gps", help="the program's end of the line")
parser.add_argument("--offset", type=float, default=0.0, help="seconds added to this machine's UTC time")
parser.add_argument("--satellites", type=int, default=8, help="satellites in use while there is a fix")
parser.add_argument("--no-fix", action="store_true", help="start without a fix (USR1 switches)")
args = parser.parse_args()
fix = not args.no_fix


def switch_fix(signum, frame):
    global fix
    fix = not fix


def sentence(body):
    checksum = 0
    for char in body.encode("ascii"):
        checksum ^= char
    return "$%s*%02X\r\n" % (body, checksum)


def sentences(now):
    hhmmss = now.strftime("%H%M%S.") + "%02d" % (now.microsecond // 10000)
    ddmmyy = now.strftime("%d%m%y")
    if fix:
        return (sentence("GPGGA,%s,4527.600,N,00911.300,E,1,%02d,0.9,120.0,M,47.0,M,," % (hhmmss, args.satellites))
                + sentence("GPRMC,%s,A,4527.600,N,00911.300,E,0.0,0.0,%s,,,A" % (hhmmss, ddmmyy))
                + sentence("GPVTG,0.0,T,,M,0.0,N,0.0,K,A"))
    return (sentence("GPGGA,%s,,,,,0,00,,,M,,M,," % hhmmss)
            + sentence("GPRMC,%s,V,,,,,,,%s,,,N" % (hhmmss, ddmmyy))
            + sentence("GPVTG,,T,,M,,N,,K,N"))


signal.signal(signal.SIGUSR1, switch_fix)
signal.signal(signal.SIGTERM, lambda signum, frame: sys.exit(0))
feed = "/tmp/gps-receiver-%d" % os.getpid()
while True:
    # wait-slave: the sender's end appears only once the program has opened its end.
    line = subprocess.Popen(["socat", "-t", "0", "pty,raw,echo=0,wait-slave,link=" + args.port, "pty,raw,echo=0,link=" + feed])
    try:
        while line.poll() is None and not os.path.exists(feed):
            time.sleep(0.1)
        with open(feed, "wb", buffering=0) as out:
            while line.poll() is None:
                time.sleep(1 - time.time() % 1)
                now = datetime.datetime.now(datetime.timezone.utc) + datetime.timedelta(seconds=args.offset)
                out.write(sentences(now).encode("ascii"))
    except OSError:
        pass
    finally:
        line.terminate()
        line.wait()
