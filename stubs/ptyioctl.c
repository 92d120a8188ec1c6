/*
 * Stand-in for the LED board's RS-232C line, part 2 of 2 (part 1 is ledboard.sh).
 *
 * A preload library for the Mono process of the editor: after setting the line, Mono 6.8's
 * SerialPort.Open sets DTR and RTS through the modem-line ioctls, which the pseudo-terminal that
 * stands in for the serial port answers with ENOTTY, and Open fails. Here those four ioctls
 * succeed where the real call failed with ENOTTY; every other call is passed through as it is.
 *
 *   gcc -shared -fPIC -o stubs/ptyioctl.so stubs/ptyioctl.c -ldl
 *   LD_PRELOAD=$PWD/stubs/ptyioctl.so mono src/bin/Debug/net48/wellarex.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stddef.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int result;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);

    if (real_ioctl == NULL)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
