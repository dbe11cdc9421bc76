/* STAND-IN for a serial port's modem lines on a pseudo-terminal. Mono's SerialPort.Open sets DTR
 * and RTS with TIOCMGET/TIOCMSET, which a pseudo-terminal (the socat pairs that stand in for the
 * scanners and output ports) refuses with ENOTTY. Loaded with LD_PRELOAD, this lets the four
 * modem-line ioctls succeed there, with no line set; every other call goes through unchanged.
 * Build: gcc -shared -fPIC -o ptymodem.so ptymodem.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
