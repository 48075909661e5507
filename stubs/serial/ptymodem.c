/* Stand-in for a serial port's modem lines on the socat pty pair that stands in for the serial devices here
 * (proximity reader, relay). A pty has no DTR/RTS lines, so Linux answers ENOTTY to TIOCMGET/TIOCMSET/TIOCMBIS/
 * TIOCMBIC and Mono's SerialPort.Open fails; loaded with LD_PRELOAD, this answers them as a port with no lines set. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...) {
    static int (*real)(int, unsigned long, void *);
    va_list args;
    void *arg;
    int r;
    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real) real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    r = real(fd, request, arg);
    if (r == -1 && errno == ENOTTY && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET) *(int *)arg = 0;
        return 0;
    }
    return r;
}
