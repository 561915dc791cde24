/* Stand-in for the modem lines of a serial port, which a pseudo-terminal lacks. Mono 6.8's
   SerialPort.Open reads and sets them (TIOCMGET, TIOCMSET); on a pseudo-terminal the kernel answers
   ENOTTY and Open fails. Loaded with LD_PRELOAD, this keeps the lines in an int where the real call
   fails so. Build: gcc -shared -fPIC -o stubs/modemlines.so stubs/modemlines.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int result;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY && (request == TIOCMGET || request == TIOCMSET)) {
        if (request == TIOCMGET)
            *(int *)arg = lines;
        else
            lines = *(const int *)arg;
        return 0;
    }
    return result;
}
