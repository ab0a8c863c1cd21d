/* Stand-in for the serial driver under the module's USB port (stubs/device), loaded with
 * LD_PRELOAD into mono.
 * 1. The module stand-in answers on a pseudo-terminal, which has no DTR/RTS/CTS/DSR/CD lines, so
 *    the TIOCM* ioctls that Mono's SerialPort.Open issues for DtrEnable/RtsEnable fail with
 *    ENOTTY. When the real ioctl refuses them on a terminal, the lines are kept here per
 *    descriptor; every other ioctl, and every real serial port, is untouched.
 * 2. With nothing received, Mono's SerialPort.ReadExisting waits in poll() with no timeout for
 *    data (ReadTimeout is infinite by default), where the Windows driver returns "" at once; the
 *    program reads that way before every command and in its wait loops. A poll for input with no
 *    timeout on a terminal that holds no input is answered "readable" here, so Mono's read of
 *    zero bytes returns at once.
 * Build: gcc -shared -fPIC -O2 -o ptymodem.so ptymodem.c -ldl   (start.sh does this). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

#define MAX_FD 1024
static int lines[MAX_FD];   /* modem lines set by the program, per descriptor */

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int rc = real_ioctl(fd, req, arg);
    if (rc == 0 || (errno != ENOTTY && errno != EINVAL) || fd < 0 || fd >= MAX_FD || !isatty(fd))
        return rc;
    int *bits = (int *)arg;
    switch (req) {
    case TIOCMGET:  /* the far end is always there: CTS, DSR and CD follow what was set */
        *bits = lines[fd] | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
        break;
    case TIOCMSET: lines[fd] = *bits & (TIOCM_DTR | TIOCM_RTS); break;
    case TIOCMBIS: lines[fd] |= *bits & (TIOCM_DTR | TIOCM_RTS); break;
    case TIOCMBIC: lines[fd] &= ~*bits; break;
    default: return rc;
    }
    errno = 0;
    return 0;
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*real_poll)(struct pollfd *, nfds_t, int);
    int waiting = 0;
    if (!real_poll)
        real_poll = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (nfds == 1 && timeout < 0 && fds[0].events == POLLIN && isatty(fds[0].fd)
        && ioctl(fds[0].fd, FIONREAD, &waiting) == 0 && waiting == 0) {
        fds[0].revents = POLLIN;
        return 1;
    }
    return real_poll(fds, nfds, timeout);
}
