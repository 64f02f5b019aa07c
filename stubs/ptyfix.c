/*
 * Stand-in aid, not part of the program: a preload library that lets Mono's SerialPort open a
 * pseudo-terminal such as the device stand-in's /dev/ttyUSB<n> link. Mono sets DTR and RTS with
 * TIOCMGET/TIOCMSET, which a pseudo-terminal refuses with ENOTTY; here those modem-line calls
 * succeed when the device refuses them so, and every other call is left alone.
 * Build: gcc -shared -fPIC -o ptyfix.so ptyfix.c -ldl    Use: LD_PRELOAD=.../ptyfix.so mono ...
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
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
