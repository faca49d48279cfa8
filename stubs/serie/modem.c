/* Serial-port stand-in (a device): lets Mono's SerialPort open the pseudo-terminal that stands in for
   the drawer's serial port. A pty has no modem lines, so setting DTR/RTS fails with ENOTTY or EINVAL;
   here those requests succeed and report no line set. Loaded with LD_PRELOAD by stubs/serie/iniciar. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long peticion, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list args;
    va_start(args, peticion);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, peticion, arg);
    if (r == -1 && (errno == ENOTTY || errno == EINVAL) &&
        (peticion == TIOCMGET || peticion == TIOCMSET || peticion == TIOCMBIS || peticion == TIOCMBIC)) {
        if (peticion == TIOCMGET && arg)
            *(int *)arg = 0;
        return 0;
    }
    return r;
}
