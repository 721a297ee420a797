/*
 * Stand-in for the serial driver, preloaded into Mono (LD_PRELOAD) so that the program can use a
 * pseudo-terminal as its serial port when no laser is attached.
 *  - The modem-control ioctls (TIOCMGET, TIOCMSET, TIOCMBIS, TIOCMBIC), which a pty refuses with
 *    ENOTTY, succeed with no lines set; Mono's SerialPort.Open sets DTR and RTS through them.
 *  - A one-descriptor POLLIN poll on a /dev/pts descriptor does not wait. Mono's read then goes
 *    on and reads what is there, possibly nothing, so ReadExisting returns "" at once on an empty
 *    line, as it does on Windows, instead of waiting ReadTimeout and throwing.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <stdarg.h>
#include <stdio.h>
#include <string.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int is_pts(int fd)
{
    char link[64], target[64];
    ssize_t n;
    snprintf(link, sizeof link, "/proc/self/fd/%d", fd);
    n = readlink(link, target, sizeof target - 1);
    if (n < 0)
        return 0;
    target[n] = '\0';
    return strncmp(target, "/dev/pts/", 9) == 0;
}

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
    if (result < 0 && errno == ENOTTY && is_pts(fd)) {
        if (request == TIOCMGET) {
            *(int *)arg = 0;
            return 0;
        }
        if (request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)
            return 0;
    }
    return result;
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*real_poll)(struct pollfd *, nfds_t, int);

    if (!real_poll)
        real_poll = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (nfds == 1 && fds[0].events == POLLIN && is_pts(fds[0].fd)) {
        int result = real_poll(fds, nfds, 0);
        if (result == 0) {
            fds[0].revents = POLLIN;
            return 1;
        }
        return result;
    }
    return real_poll(fds, nfds, timeout);
}
