/* Stands in for the modem lines (DTR, RTS, CTS, DSR, CD) of a real serial port.
 *
 * MicroLog opens the radio's port with DtrEnable and RtsEnable set. Mono's SerialPort sets those
 * lines with ioctl TIOCMBIS/TIOCMBIC (and reads them with TIOCMGET), which a pseudo-terminal
 * refuses with ENOTTY, so Open fails on the pty that socat links as COMn. Loaded with LD_PRELOAD,
 * this answers those four requests for a pty: it keeps the lines the program set, and reports
 * CTS, DSR and CD as raised, the way a radio's interface cable powered by DTR/RTS would. Every
 * other request, and every fd that is a real serial port, goes to the C library unchanged.
 *
 * Build: gcc -shared -fPIC -o ptyshim.so ptyshim.c -ldl   (stubs/rig/RigStandIn.vbproj does it)
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines = 0;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...) = 0;
    va_list ap;
    void *arg;
    int rc;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

    rc = real_ioctl(fd, request, arg);
    if (rc != -1 || errno != ENOTTY || !isatty(fd))
        return rc;

    switch (request) {
    case TIOCMBIS: lines |= *(int *)arg; return 0;
    case TIOCMBIC: lines &= ~*(int *)arg; return 0;
    case TIOCMSET: lines = *(int *)arg; return 0;
    case TIOCMGET: *(int *)arg = lines | TIOCM_CTS | TIOCM_DSR | TIOCM_CAR; return 0;
    }
    errno = ENOTTY;
    return rc;
}
