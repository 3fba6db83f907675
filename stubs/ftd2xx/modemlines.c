/*
 * Modem lines for pseudo-terminals, so that Mono's System.IO.Ports.SerialPort can open one end
 * of a pair made by socat. Linux ptys have no modem lines: TIOCMGET and TIOCMSET fail with
 * ENOTTY, and Mono's SerialPort.Open fails on that when it sets DTR and RTS. Where a terminal
 * answers ENOTTY, this keeps the lines the program set (DTR, RTS) per descriptor and reports
 * them back; the lines the other end would drive (CTS, DSR, DCD, RI) read low.
 *
 * Compiled into libftd2xx.so (included by ftd2xx.c); it takes effect only when the library is
 * preloaded: LD_PRELOAD=libftd2xx.so with LD_LIBRARY_PATH naming its folder.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>

static int modem_lines[1024];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    struct termios t;
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int r = real_ioctl(fd, request, arg);
    if (r != -1 || errno != ENOTTY) return r;
    if ((request != TIOCMGET && request != TIOCMSET && request != TIOCMBIS && request != TIOCMBIC)
        || fd < 0 || fd >= 1024 || tcgetattr(fd, &t) != 0) {
        errno = ENOTTY;
        return r;
    }
    int bits = request == TIOCMGET ? 0 : *(int *)arg & (TIOCM_DTR | TIOCM_RTS);
    if (request == TIOCMGET) *(int *)arg = modem_lines[fd];
    else if (request == TIOCMSET) modem_lines[fd] = bits;
    else if (request == TIOCMBIS) modem_lines[fd] |= bits;
    else modem_lines[fd] &= ~bits;
    return 0;
}
