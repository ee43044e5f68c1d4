/*
 * Stand-in for a serial line's modem signals (DTR, RTS, CTS ...). A pseudo-terminal has none, so
 * Mono's SerialPort.Open() fails on it with "Inappropriate ioctl for device". Loaded with
 * LD_PRELOAD, this makes only TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC succeed (all lines 0)
 * where the real call fails with ENOTTY or EINVAL; every other ioctl passes through untouched.
 * Built by the start and test scripts: gcc -shared -fPIC -o modemlines.so modemlines.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && (errno == ENOTTY || errno == EINVAL) &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
