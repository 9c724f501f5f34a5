/* Stand-in for a real serial port's modem lines, preloaded with LD_PRELOAD: Mono's SerialPort.Open
 * reads and sets DTR and RTS with TIOCMGET and TIOCMSET, which a pseudo-terminal refuses with
 * ENOTTY. Only there, this answers from the lines last set; every other call is the real one.
 * Build: gcc -shared -fPIC -o ptyioctl.so ptyioctl.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list args;
    int *arg, result;

    va_start(args, request);
    arg = va_arg(args, int *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY && request == TIOCMGET) {
        *arg = lines;
        return 0;
    }
    if (result == -1 && errno == ENOTTY && request == TIOCMSET) {
        lines = *arg;
        return 0;
    }
    return result;
}
