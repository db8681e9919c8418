/*
 * Stands in for the modem lines of a real serial port (DTR, RTS, CTS, DSR, CD), which a pty lacks.
 *
 * Market.exe talks to its serial devices (ESC/POS receipt printer, CAS and Datalogic scales, COM
 * barcode scanner, customer display) through System.IO.Ports.SerialPort. Here those devices are
 * programs on the other side of a pty (see serial-device.py), but Mono's SerialPort sets DTR/RTS
 * when it opens a port, and the modem-control ioctls fail on a pty with ENOTTY ("Inappropriate
 * ioctl for device"), so Open() throws. Preloaded, this library wraps ioctl(): when the real call
 * fails with ENOTTY or EINVAL for TIOCMGET, TIOCMSET, TIOCMBIS or TIOCMBIC, it answers success and
 * keeps the modem bits in a variable (all lines up at start, as with a device plugged in). Every
 * other call, and every call that succeeds, is left as it is.
 *
 * Build (gcc; the output folder bin/ is not kept in git):
 *     gcc -shared -fPIC -O2 -o stubs/serial/bin/modem-ioctl.so stubs/serial/modem-ioctl.c -ldl
 * Use: start mono (Market.exe, or `dotnet test` for the tests) with
 *     LD_PRELOAD=/abs/path/stubs/serial/bin/modem-ioctl.so
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int modem_bits = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);

    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real_ioctl(fd, request, arg);
    if (r != -1 || (errno != ENOTTY && errno != EINVAL))
        return r;

    switch (request) {
    case TIOCMGET: *(int *)arg = modem_bits; return 0;
    case TIOCMSET: modem_bits = *(int *)arg; return 0;
    case TIOCMBIS: modem_bits |= *(int *)arg; return 0;
    case TIOCMBIC: modem_bits &= ~*(int *)arg; return 0;
    }
    return r;
}
