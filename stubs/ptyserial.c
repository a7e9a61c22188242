/* Stand-in for a serial line's modem signals, for the GPS receiver stand-in (gps-receiver.py):
 * Mono's SerialPort.Open sets DTR and RTS, which a pseudo-terminal refuses with ENOTTY. Loaded
 * with LD_PRELOAD, this answers those ioctls, where the kernel refuses them, as a line with no
 * modem signals: TIOCMGET gives 0 and TIOCMSET, TIOCMBIS and TIOCMBIC succeed.
 * Build: gcc -shared -fPIC -o stubs/ptyserial.so stubs/ptyserial.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY) {
        switch (request) {
        case TIOCMGET:
            *(int *)arg = 0;
            return 0;
        case TIOCMSET:
        case TIOCMBIS:
        case TIOCMBIC:
            return 0;
        }
    }
    return result;
}
