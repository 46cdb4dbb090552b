/* Stand-in for a serial port's modem lines on a pseudo-terminal (socat pty,link=COMn ...).
   LD_PRELOAD shim: Mono 6.8's SerialPort fails to open a pty because the modem-line ioctls
   (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) fail there; this makes them succeed. TIOCMGET reports
   the number (TIOCM_* bits, e.g. 0x160 = DSR|CTS|CD) read from the file named by the
   environment variable PTYSHIM_LINES, else DSR|CTS|CD set.
   Build: gcc -shared -fPIC -o ptyshim.so ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, request, arg);
    if (r == 0 || (request != TIOCMGET && request != TIOCMSET && request != TIOCMBIS && request != TIOCMBIC))
        return r;
    if (request == TIOCMGET) {
        int lines = TIOCM_DSR | TIOCM_CTS | TIOCM_CD;
        const char *name = getenv("PTYSHIM_LINES");
        FILE *f = name ? fopen(name, "r") : NULL;
        if (f) {
            if (fscanf(f, "%i", &lines) != 1)
                lines = 0;
            fclose(f);
        }
        *(int *)arg = lines;
    }
    return 0;
}
