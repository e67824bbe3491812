/* Stand-in for the modem-control lines and parity of a real serial port: an LD_PRELOAD library whose
   ioctl lets TIOCMBIS, TIOCMBIC, TIOCMSET and TIOCMGET succeed where a pseudo-terminal refuses them
   (ENOTTY), and whose tcsetattr lets a parity setting that a pty refuses (EINVAL) pass, so Mono's
   SerialPort opens, and reopens, the socat pty pairs that the stand-in devices sit on. */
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
    int rc;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    rc = real(fd, request, arg);
    if (rc == -1 && errno == ENOTTY &&
        (request == TIOCMBIS || request == TIOCMBIC || request == TIOCMSET || request == TIOCMGET)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = 0;
        errno = 0;
        return 0;
    }
    return rc;
}

int tcsetattr(int fd, int optional_actions, const struct termios *termios_p)
{
    static int (*real)(int, int, const struct termios *);
    int rc;

    if (!real)
        real = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    rc = real(fd, optional_actions, termios_p);
    if (rc == -1 && errno == EINVAL && (termios_p->c_cflag & PARENB)) {
        errno = 0;
        return 0;
    }
    return rc;
}
