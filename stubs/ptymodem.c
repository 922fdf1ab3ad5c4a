/* Stand-in for the modem lines of a serial port, loaded with LD_PRELOAD. Mono's SerialPort sets
 * DTR and RTS with the modem-line ioctls, which a pseudo-terminal refuses with ENOTTY, so Open
 * fails on the display stand-in's pty. Where the device refuses one of those requests this answers
 * success (no lines set for TIOCMGET); every other call goes through unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    int result;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (real_ioctl == 0)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg != 0)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
