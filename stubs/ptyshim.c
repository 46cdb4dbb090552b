/* Stand-in for a serial port's modem lines on a pseudo-terminal (socat pty,link=COMn ...).
   LD_PRELOAD shim: Mono 6.8's SerialPort fails to open a pty because the modem-line ioctls
   (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) fail there; this makes them succeed. TIOCMGET reports
   the number (TIOCM_* bits, e.g. 0x160 = DSR|CTS|CD) read from the file named by the
   environment variable PTYSHIM_LINES, else DSR|CTS|CD set.
   Also Mono's SerialPort.ReadExisting: it reads BytesToRead (FIONREAD) bytes after a poll with
   the read timeout (infinite by default), so with nothing waiting it blocks instead of returning
   "". After FIONREAD reports 0 on a terminal, the next poll on it reports it readable; a
   zero-length read then returns 0, a longer one first waits for data as that poll would have.
   Build: gcc -shared -fPIC -o ptyshim.so ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <unistd.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <sys/ioctl.h>

static __thread int zero_fd = -1, fake_fd = -1, fake_timeout;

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
    if (request == FIONREAD && r == 0)
        zero_fd = (*(int *)arg == 0 && isatty(fd)) ? fd : -1;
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

int poll(struct pollfd *fds, nfds_t n, int timeout)
{
    static int (*real)(struct pollfd *, nfds_t, int);
    if (!real)
        real = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (n == 1 && fds[0].fd == zero_fd && (fds[0].events & POLLIN)) {
        zero_fd = -1;
        fake_fd = fds[0].fd;
        fake_timeout = timeout;
        fds[0].revents = POLLIN;
        return 1;
    }
    return real(fds, n, timeout);
}

ssize_t read(int fd, void *buf, size_t count)
{
    static ssize_t (*real)(int, void *, size_t);
    if (!real)
        real = (ssize_t (*)(int, void *, size_t))dlsym(RTLD_NEXT, "read");
    if (fd == fake_fd) {
        fake_fd = -1;
        if (count == 0)
            return 0;
        struct pollfd p = { fd, POLLIN, 0 };
        if (poll(&p, 1, fake_timeout) == 0) {
            errno = EAGAIN;
            return -1;
        }
    }
    return real(fd, buf, count);
}
