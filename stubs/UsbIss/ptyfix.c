/* Plumbing for Mono on this host, not part of the program: Mono's SerialPort sets the modem
 * lines (DTR, RTS) when it opens a port, and the kernel answers those ioctls on a
 * pseudo-terminal with ENOTTY, so no pty can be opened. Loaded with LD_PRELOAD, this answers
 * TIOCMGET (no lines set), TIOCMSET, TIOCMBIS and TIOCMBIC with success where the real call
 * fails with ENOTTY. Build: gcc -shared -fPIC -o ptyfix.so ptyfix.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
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
    int rc = real(fd, request, arg);
    if (rc == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return rc;
}
