/* Stand-in for a real serial port's modem-control lines (test cable, not part of the program).
 * A socat pty pair plays the serial cable to the module's stand-in (stubs/BmsSim); a pty refuses the
 * modem-control ioctls (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) that Mono's SerialPort.Open issues.
 * Loaded with LD_PRELOAD, this wraps ioctl and answers those requests with success when the real
 * call fails with ENOTTY or EINVAL (TIOCMGET reports no lines set). A pty also refuses parity in
 * tcsetattr (EINVAL); the settings are then taken with parity off, as the bytes cross the pty
 * without parity bits.
 * Build: gcc -shared -fPIC -o stubs/serial/ptyshim.so stubs/serial/ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int r;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real(fd, request, arg);
    if (r == -1 && (errno == ENOTTY || errno == EINVAL) &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = 0;
        return 0;
    }
    return r;
}

int tcsetattr(int fd, int act, const struct termios *t)
{
    static int (*real)(int, int, const struct termios *);
    struct termios plain;

    if (!real)
        real = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    if (real(fd, act, t) == 0)
        return 0;
    if (errno != EINVAL || !(t->c_cflag & PARENB))
        return -1;
    plain = *t;
    plain.c_cflag &= ~(PARENB | PARODD);
    return real(fd, act, &plain);
}
