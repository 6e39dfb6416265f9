/*
 * Stand-in for the modem-control lines (DTR, RTS, CTS, DSR, CD) of a real serial port, for the
 * simulated boards in stubs/devices, which listen on pseudo-terminals. A pseudo-terminal has no
 * such lines, so Mono's SerialPort.Open fails there ("Inappropriate ioctl for device") when it
 * sets DTR/RTS. Preloaded into mono (LD_PRELOAD=libptyserial.so), this lets TIOCMGET/TIOCMSET/
 * TIOCMBIS/TIOCMBIC succeed on a terminal that lacks them: the lines set are kept per file
 * descriptor, and CTS, DSR and CD read as on. Every other ioctl goes through unchanged.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines[4096];

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    int r, *v;
    va_start(ap, req);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, req, arg);
    if (r != -1 || errno != ENOTTY || fd < 0 || fd >= 4096 || !arg) return r;
    v = (int *)arg;
    switch (req) {
    case TIOCMGET: *v = lines[fd] | TIOCM_CTS | TIOCM_DSR | TIOCM_CD; return 0;
    case TIOCMSET: lines[fd] = *v; return 0;
    case TIOCMBIS: lines[fd] |= *v; return 0;
    case TIOCMBIC: lines[fd] &= ~*v; return 0;
    }
    return r;
}
