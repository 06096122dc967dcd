/* Stand-in for a serial port's modem-control lines on a pseudo-terminal (for socat's pty pair), the
 * cable of the caller-ID device that frmCallerIDSettings listens to.
 * Mono 6.8 (Debian's) sets DTR/RTS when it opens a SerialPort; a pty has no such lines, so the
 * kernel answers ENOTTY (or EINVAL) and SerialPort.Open throws "Inappropriate ioctl for device".
 * Preloaded into mono, this makes those modem-line calls succeed on a pty (lines read as all up),
 * which is what later Mono releases do themselves. Every other ioctl goes through unchanged.
 * Build: gcc -shared -fPIC -O2 -o /tmp/ptyserial.so stubs/SerialPty/ptyserial.c -ldl
 * Use:   LD_PRELOAD=/tmp/ptyserial.so xvfb-run -a mono Accounting.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int r, saved;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, request, arg);
    if (r == -1 && (errno == ENOTTY || errno == EINVAL)) {
        saved = errno;
        switch (request) {
        case TIOCMGET:
            if (arg) *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
            return 0;
        case TIOCMSET:
        case TIOCMBIS:
        case TIOCMBIC:
            return 0;
        }
        errno = saved;
    }
    return r;
}
