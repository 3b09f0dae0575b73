/* Stand-in for the USB serial adapter's line control, preloaded into mono (LD_PRELOAD) so that the
   program can talk to the device stand-in on a pseudo-terminal. A pty has no modem lines and keeps
   written bytes until the device reads them, where an adapter has already sent them: on a pty,
   TIOCMGET and TIOCMSET (DTR, RTS) and tcflush(TCOFLUSH) succeed and change nothing. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

static int is_pty(int fd)
{
    char name[64];
    return ttyname_r(fd, name, sizeof name) == 0 && strncmp(name, "/dev/pts/", 9) == 0;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if ((request == TIOCMGET || request == TIOCMSET) && is_pty(fd)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    if (real_ioctl == NULL)
        real_ioctl = dlsym(RTLD_NEXT, "ioctl");
    return real_ioctl(fd, request, arg);
}

int tcflush(int fd, int queue)
{
    static int (*real_tcflush)(int, int);
    if (queue == TCOFLUSH && is_pty(fd))
        return 0;
    if (real_tcflush == NULL)
        real_tcflush = dlsym(RTLD_NEXT, "tcflush");
    return real_tcflush(fd, queue);
}
