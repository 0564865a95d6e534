/* Stand-in for the XBee radio on COM12 (with radio.sh): preloaded into the program.
 * Mono's SerialPort.Open sets DTR and RTS, and a pseudo-terminal has no modem lines, so the
 * kernel answers ENOTTY and Open fails. Here the modem-line ioctls on such a terminal answer
 * as a port whose lines are all low; every other call goes to the real ioctl. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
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
    int modem_line_call = request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC;
    if (result == 0 || errno != ENOTTY || !modem_line_call || !isatty(fd))
        return result;
    if (request == TIOCMGET)
        *(int *)arg = 0;
    return 0;
}
