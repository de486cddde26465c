/* DeviceStandIns: the modem signal lines (DTR, RTS, CTS, DSR, CD) of the serial stand-ins.
 * The serial stand-ins are pseudo-terminals, which have no signal lines, and Mono's SerialPort sets
 * DTR and RTS whenever it opens a port. Loaded into the program with
 * LD_PRELOAD=.../libserialsignals.so, this answers the signal-line requests on a pseudo-terminal as
 * a port with every line up; every other request, and every other device, goes to the system. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stdlib.h>
#include <sys/ioctl.h>
#include <termios.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...) = NULL;
    va_list ap;
    void *arg;
    int r;
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    r = real_ioctl(fd, request, arg);
    if (r == -1 && (errno == ENOTTY || errno == EINVAL) && ptsname(fd) == NULL &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        /* ptsname() fails on the slave side of a pseudo-terminal: check it is one */
        if (isatty(fd)) {
            if (request == TIOCMGET && arg) *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
            errno = 0;
            return 0;
        }
    }
    return r;
}
