/* LD_PRELOAD library for the program (and its tests) that lets Mono's SerialPort open a pty, the
   line that the logger stand-in owns: on a pty, the modem-line ioctls (TIOCMGET, TIOCMSET, ...)
   fail with ENOTTY and tcsetattr fails with EINVAL for 7E1, which a pty can't keep. Both calls
   succeed here on a pty; every other call is passed on unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>

/* Unix98 pty slaves have the majors 136 to 143. */
static int is_pty(int fd)
{
    struct stat st;
    return fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int tcsetattr(int fd, int when, const struct termios *settings)
{
    static int (*real)(int, int, const struct termios *);
    if (!real) real = dlsym(RTLD_NEXT, "tcsetattr");
    int result = real(fd, when, settings);
    return result != 0 && is_pty(fd) ? 0 : result;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real) real = dlsym(RTLD_NEXT, "ioctl");
    int result = real(fd, request, arg);
    if (result != 0 && is_pty(fd) && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET) *(int *)arg = 0;
        return 0;
    }
    return result;
}
