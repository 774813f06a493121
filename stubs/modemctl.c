/* The modem's plain stand-in, part 1: a library for LD_PRELOAD in the card's process. Mono's SerialPort sets
   and reads the modem-control lines, which a pseudo-terminal lacks. Where TIOCMGET, TIOCMSET, TIOCMBIS or
   TIOCMBIC fails with ENOTTY, the call succeeds instead (TIOCMGET reports no line set); all else is untouched. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
