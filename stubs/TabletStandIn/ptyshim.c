/* Part of the tablet stand-in (see the README, "Stand-ins for devices and host programs").
 * Mono's SerialPort.Open sets the DTR and RTS lines (ioctl TIOCMGET/TIOCMSET) and fails with
 * "Inappropriate ioctl for device" on a pseudo-terminal, which has no modem lines. Loaded with
 * LD_PRELOAD into the program's mono process, this library lets those modem-line calls succeed on
 * a pseudo-terminal (lines read as DSR, CTS and CD up; settings ignored); every other ioctl, and
 * the modem-line calls on real serial ports, go through unchanged.
 * Build: gcc -shared -fPIC -o ptyshim.so ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>

typedef int (*ioctl_fn)(int, unsigned long, ...);

int ioctl(int fd, unsigned long request, ...)
{
    static ioctl_fn real_ioctl;
    va_list ap;
    void *arg;
    int result;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (ioctl_fn)dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && (errno == ENOTTY || errno == EINVAL)
        && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        struct termios t;
        int saved = errno;
        if (tcgetattr(fd, &t) != 0) { /* not a terminal at all: keep the failure */
            errno = saved;
            return -1;
        }
        if (request == TIOCMGET && arg) *(int *)arg = TIOCM_DSR | TIOCM_CTS | TIOCM_CD;
        return 0;
    }
    return result;
}
