/* Stand-in for a USB serial adapter's modem lines, loaded with LD_PRELOAD into the program that
 * opens the port. Mono's SerialPort.Open reads and sets DTR and RTS with TIOCMGET and TIOCMSET,
 * which a pseudo-terminal refuses (ENOTTY). This library answers those two as an adapter would
 * (TIOCMGET: no lines set) and passes every other call to the real ioctl.
 * Build: cc -shared -fPIC -o ptyioctl.so ptyioctl.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");

    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY && (request == TIOCMGET || request == TIOCMSET)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        result = 0;
    }
    return result;
}
