/*
 * A stand-in for a serial adapter's modem lines, preloaded (LD_PRELOAD) only into the program
 * and the tests that talk to the battery modules' stand-in over a pty.
 *
 * A pty has no modem lines, so the kernel answers TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC on it
 * with ENOTTY, and Mono's SerialPort fails to open it. Here those calls, on a terminal that lacks
 * modem lines, act as on a real port: the lines set are kept per descriptor, and TIOCMGET reports
 * them with CTS, DSR and CD raised. Every other call goes to the real ioctl.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

#define MAX_FDS 1024

static int lines[MAX_FDS];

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
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == 0 || errno != ENOTTY || fd < 0 || fd >= MAX_FDS || !isatty(fd))
        return result;
    switch (request) {
    case TIOCMGET:
        *(int *)arg = lines[fd] | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
        return 0;
    case TIOCMSET:
        lines[fd] = *(int *)arg;
        return 0;
    case TIOCMBIS:
        lines[fd] |= *(int *)arg;
        return 0;
    case TIOCMBIC:
        lines[fd] &= ~*(int *)arg;
        return 0;
    }
    errno = ENOTTY;
    return result;
}
