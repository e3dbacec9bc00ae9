/*
 * ptyserial.c - lets Mono's System.IO.Ports.SerialPort open the pseudo-terminal of a serial peer
 * (stubs/serial/serialpeer) as if it were a serial port. A pty has no modem lines, and Mono's
 * SerialPort gives up when reading or setting them fails with ENOTTY; loaded with LD_PRELOAD,
 * this library answers those requests (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) on a pty as a port
 * with DSR, CTS and CD raised and the lines set as asked. Every other ioctl goes to the C library.
 * Built by stubs/native/native.targets (gcc -shared -fPIC) as bin/libptyserial.so.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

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
    saved = errno;
    if (r == -1 && (saved == ENOTTY || saved == EINVAL) &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (isatty(fd)) {
            if (request == TIOCMGET && arg)
                *(int *)arg = TIOCM_DSR | TIOCM_CTS | TIOCM_CD | TIOCM_DTR | TIOCM_RTS;
            errno = saved;
            return 0;
        }
    }
    errno = saved;
    return r;
}
