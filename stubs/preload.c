/* Preloaded (LD_PRELOAD) by stubs/start.sh and the tests, for two things that a real serial
 * port and Windows would do:
 * - A pseudo-terminal has no modem lines, and refuses the requests for them (TIOCMGET,
 *   TIOCMSET, TIOCMBIS, TIOCMBIC) that Mono's SerialPort.Open makes: this answers them, with
 *   none set.
 * - telroTix's Sleep (kernel32.dll) is sqlite3_sleep here (telroTix.dll.config), which sleeps
 *   with usleep; the signals with which Mono's garbage collector stops threads cut that sleep
 *   short, so this usleep sleeps on to the end. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <time.h>
#include <unistd.h>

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
    if (result == -1 && errno == ENOTTY && (request == TIOCMGET || request == TIOCMSET ||
                                            request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}

int usleep(useconds_t microseconds)
{
    struct timespec left = { microseconds / 1000000, (microseconds % 1000000) * 1000L };
    while (nanosleep(&left, &left) == -1)
        if (errno != EINTR)
            return -1;
    return 0;
}
