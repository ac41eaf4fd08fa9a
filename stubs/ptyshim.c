/* Part of the instrument stand-in: the USB serial adaptor's control lines. Loaded with LD_PRELOAD
 * into the program's mono process, it lets System.IO.Ports use a pseudo-terminal: on a pty it keeps
 * the modem lines (DTR, RTS) that the TIOCM* ioctls set and read, and it lets tcsetattr accept a
 * parity setting that a pty drops. Real serial ports are passed through unchanged.
 * Built by with-instrument: gcc -shared -fPIC -o ptyshim.so ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>

static int modem_lines = TIOCM_CTS | TIOCM_DSR | TIOCM_CD;

/* Unix98 pty slaves have majors 136 to 143. */
static int is_pty(int fd)
{
    struct stat st;
    return fstat(fd, &st) == 0 && S_ISCHR(st.st_mode) && major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);

    if ((request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) && is_pty(fd)) {
        int *lines = arg;
        if (request == TIOCMGET) *lines = modem_lines;
        else if (request == TIOCMSET) modem_lines = *lines;
        else if (request == TIOCMBIS) modem_lines |= *lines;
        else modem_lines &= ~*lines;
        return 0;
    }
    if (!real_ioctl) real_ioctl = dlsym(RTLD_NEXT, "ioctl");
    return real_ioctl(fd, request, arg);
}

/* glibc reports EINVAL when the terminal did not keep PARENB, which a pty never does; the rest of
 * the settings were applied by then. */
int tcsetattr(int fd, int actions, const struct termios *settings)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    if (!real_tcsetattr) real_tcsetattr = dlsym(RTLD_NEXT, "tcsetattr");
    int result = real_tcsetattr(fd, actions, settings);
    if (result == -1 && errno == EINVAL && is_pty(fd)) return 0;
    return result;
}
