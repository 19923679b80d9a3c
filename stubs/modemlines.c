/*
 * Part of the light module stand-in, not of the program: preloaded into the program with
 * LD_PRELOAD. It exists because Mono's SerialPort asks a port for its modem lines (TIOCMGET,
 * TIOCMSET) when it opens it, and the stand-in's pseudo-terminal refuses that with ENOTTY, so Open
 * throws "Inappropriate ioctl for device". When a modem-line call fails that way, it answers success
 * with no lines set; every other call is passed through unchanged.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    int ret;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");

    ret = real_ioctl(fd, request, arg);
    if (ret == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return ret;
}
