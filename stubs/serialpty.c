/* Stand-in for a real serial adapter's driver: an LD_PRELOAD library that lets Mono's SerialPort
 * open a pseudo-terminal. The serial ioctls a pty does not know (custom baud rate through
 * TIOCGSERIAL/TIOCSSERIAL, modem lines through TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) are answered
 * with success on a terminal; every other call, and every call that succeeds, passes through.
 * Closing a pty's terminal end drops its unread input, as a real serial driver does on close. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>
#include <linux/serial.h>
#include <unistd.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int rc, saved;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    rc = real_ioctl(fd, request, arg);
    if (rc == 0)
        return rc;
    saved = errno;
    switch (request) {
    case TIOCGSERIAL:
    case TIOCSSERIAL:
    case TIOCMGET:
    case TIOCMSET:
    case TIOCMBIS:
    case TIOCMBIC:
        if (!isatty(fd))
            break;
        if (request == TIOCGSERIAL && arg) {
            struct serial_struct *s = arg;
            memset(s, 0, sizeof *s);
            s->baud_base = 115200;
            s->custom_divisor = 1;
        }
        if (request == TIOCMGET && arg)
            *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CAR;
        return 0;
    }
    errno = saved;
    return rc;
}

int close(int fd)
{
    static int (*real_close)(int);
    struct stat st;

    if (!real_close)
        real_close = (int (*)(int))dlsym(RTLD_NEXT, "close");
    /* Unix98 pty terminal ends have majors 136 to 143. */
    if (fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143)
        tcflush(fd, TCIFLUSH);
    return real_close(fd);
}
