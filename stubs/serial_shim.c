/* Serial-line shim, a stand-in's helper and not part of the program. Loaded with LD_PRELOAD under Mono,
 * it mends two ways in which Mono's SerialPort differs from .NET's, so the program's port code runs
 * unchanged on the PCM device stand-in's pseudo terminal:
 * - Open asks for the modem lines (TIOCMGET, TIOCMSET, TIOCMBIS, TIOCMBIC), which a pty lacks, and fails
 *   with "Inappropriate ioctl for device": such a call that fails with ENOTTY succeeds, with no lines set.
 * - ReadExisting on an empty buffer waits the whole ReadTimeout and throws TimeoutException, where .NET
 *   returns "": a poll that comes right after the terminal's input count (FIONREAD) read 0 returns at
 *   once, so the read of 0 bytes returns 0.
 * Build: gcc -shared -fPIC -o serial_shim.so serial_shim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

#define MAX_FD 4096
static char input_empty[MAX_FD];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    if (request == FIONREAD && result == 0 && fd >= 0 && fd < MAX_FD)
        input_empty[fd] = *(int *)arg == 0 && isatty(fd);
    return result;
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*real_poll)(struct pollfd *, nfds_t, int);
    if (!real_poll)
        real_poll = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (nfds == 1 && fds[0].fd >= 0 && fds[0].fd < MAX_FD && input_empty[fds[0].fd]) {
        input_empty[fds[0].fd] = 0;
        fds[0].revents = fds[0].events & POLLIN;
        return 1;
    }
    return real_poll(fds, nfds, timeout);
}
