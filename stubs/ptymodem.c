/* Stand-in for the modem lines and line settings of a serial port, loaded with LD_PRELOAD.
 * Mono's SerialPort sets DTR and RTS with the modem-line ioctls, which a pseudo-terminal refuses
 * with ENOTTY, so Open fails on the display stand-in's pty. Where the device refuses one of those
 * requests this answers success (no lines set for TIOCMGET).
 * A pseudo-terminal also keeps no data bits, parity or stop bits: it reads back CS8 without
 * parity, and glibc's tcsetattr, which reads the line back with TCGETS, then may refuse the setting
 * with EINVAL. Where a device reads back other CSIZE, PARENB, PARODD or CSTOPB bits than it was
 * just set to, this answers the set as done, and tcgetattr answers those bits as they were set.
 * Every other call, and every device that keeps its settings, goes through unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <termios.h>

#define LINE_BITS (CSIZE | PARENB | PARODD | CSTOPB)

/* The line bits last set on each device that read back others. */
static struct { dev_t device; tcflag_t bits; } kept[16];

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

/* The kept line bits of the device behind fd; add makes room for a device not kept yet. */
static tcflag_t *kept_bits(int fd, int add)
{
    struct stat status;
    int i;

    if (fstat(fd, &status) != 0)
        return 0;
    for (i = 0; i < 16; i++)
        if (kept[i].device == status.st_rdev || (add && kept[i].device == 0)) {
            kept[i].device = status.st_rdev;
            return &kept[i].bits;
        }
    return 0;
}

static int real_tcgetattr(int fd, struct termios *termios)
{
    static int (*real)(int, struct termios *);

    if (real == 0)
        real = (int (*)(int, struct termios *))dlsym(RTLD_NEXT, "tcgetattr");
    return real(fd, termios);
}

int tcgetattr(int fd, struct termios *termios)
{
    int result = real_tcgetattr(fd, termios);
    tcflag_t *bits;

    if (result == 0 && (bits = kept_bits(fd, 0)) != 0)
        termios->c_cflag = (termios->c_cflag & ~LINE_BITS) | *bits;
    return result;
}

int tcsetattr(int fd, int actions, const struct termios *termios)
{
    static int (*real)(int, int, const struct termios *);
    struct termios now;
    tcflag_t *bits;
    int result;

    if (real == 0)
        real = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    result = real(fd, actions, termios);
    if (result == -1 && errno == EINVAL && real_tcgetattr(fd, &now) == 0 &&
        ((now.c_cflag ^ termios->c_cflag) & LINE_BITS) != 0 && (bits = kept_bits(fd, 1)) != 0)
        result = 0;
    else if (result != 0 || (bits = kept_bits(fd, 0)) == 0)
        return result;
    *bits = termios->c_cflag & LINE_BITS;
    return result;
}
