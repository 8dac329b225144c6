/* Stand-in for a real serial port's modem-control lines (test cable, not part of the program).
 * A socat pty pair plays the serial cable to the module's stand-in (stubs/BmsSim); a pty refuses the
 * modem-control ioctls (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) that Mono's SerialPort.Open issues.
 * Loaded with LD_PRELOAD, this wraps ioctl and answers those requests with success when the real
 * call fails with ENOTTY or EINVAL (TIOCMGET reports no lines set).
 * Build: gcc -shared -fPIC -o stubs/serial/ptyshim.so stubs/serial/ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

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
