/* Stand-in help for the CNC controller stand-in (stubs/controller), not part of the program.
 * Mono's SerialPort.Open() asks the tty for its modem lines (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC)
 * and, at a non-standard rate such as 500000, for its serial info (TIOCGSERIAL/TIOCSSERIAL).
 * A pseudo-terminal has neither and answers ENOTTY/EINVAL, so Open() throws. Preloaded into the
 * program's process (LD_PRELOAD=stubs/controller/libserialshim.so), this answers those requests
 * with success where the device refuses them; every other ioctl goes to libc unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <linux/serial.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...) = 0;
    va_list ap;
    void *arg;
    int r;
    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, request, arg);
    if (r == -1 && (errno == ENOTTY || errno == EINVAL)) {
        switch (request) {
        case TIOCMGET:
            if (arg) *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
            errno = 0;
            return 0;
        case TIOCMSET: case TIOCMBIS: case TIOCMBIC: case TIOCSSERIAL:
            errno = 0;
            return 0;
        case TIOCGSERIAL:
            if (arg) { memset(arg, 0, sizeof(struct serial_struct)); ((struct serial_struct *)arg)->baud_base = 24000000; }
            errno = 0;
            return 0;
        }
    }
    return r;
}
