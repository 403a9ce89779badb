/* Preload library, a stand-in for the modem lines of a serial port. Mono sets DTR and RTS with
 * ioctl TIOCMGET/TIOCMSET when it opens a port; a pseudo-terminal has no modem lines and answers
 * ENOTTY. On such a device these two calls succeed here and keep the line state they were given.
 * Native code, since only a preload can change what Mono's own native helper gets from ioctl. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines[1024];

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
    if (result == -1 && errno == ENOTTY && fd >= 0 && fd < 1024) {
        if (request == TIOCMGET) {
            *(int *)arg = lines[fd];
            return 0;
        }
        if (request == TIOCMSET) {
            lines[fd] = *(int *)arg;
            return 0;
        }
    }
    return result;
}
