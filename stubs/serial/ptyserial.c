/* Stand-in for a serial adapter's modem lines and parity, which a pty lacks; loaded with
 * LD_PRELOAD into the program and its tests, so that SerialPort can use a socat pty as its port.
 * TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC that fail with ENOTTY succeed, with no lines up;
 * so do TIOCGSERIAL and TIOCSSERIAL, which SerialPort uses for a speed such as 76800 that has no
 * Bxxx constant, as an adapter that takes a custom divisor would.
 * A tcsetattr that fails only because the device drops PARENB and PARODD is done without them,
 * and tcgetattr on that same device gives them back, so SerialPort reads back what it set.
 * Everything else goes to libc unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <linux/serial.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <termios.h>

#define PARITY_BITS (PARENB | PARODD)
#define MAX_FD 1024

static tcflag_t kept_parity[MAX_FD];
static dev_t kept_device[MAX_FD];

static dev_t device_of(int fd)
{
    struct stat st;
    return fstat(fd, &st) == 0 ? st.st_rdev : 0;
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
        real_ioctl = dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result < 0 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC ||
         request == TIOCGSERIAL || request == TIOCSSERIAL)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        if (request == TIOCGSERIAL)
            memset(arg, 0, sizeof(struct serial_struct));
        return 0;
    }
    return result;
}

int tcsetattr(int fd, int action, const struct termios *termios_p)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    struct termios without_parity;
    int result;

    if (!real_tcsetattr)
        real_tcsetattr = dlsym(RTLD_NEXT, "tcsetattr");
    result = real_tcsetattr(fd, action, termios_p);
    if (fd < 0 || fd >= MAX_FD)
        return result;
    kept_parity[fd] = 0;
    if (result < 0 && errno == EINVAL && (termios_p->c_cflag & PARITY_BITS)) {
        without_parity = *termios_p;
        without_parity.c_cflag &= ~PARITY_BITS;
        result = real_tcsetattr(fd, action, &without_parity);
        if (result == 0) {
            kept_parity[fd] = termios_p->c_cflag & PARITY_BITS;
            kept_device[fd] = device_of(fd);
        }
    }
    return result;
}

int tcgetattr(int fd, struct termios *termios_p)
{
    static int (*real_tcgetattr)(int, struct termios *);
    int result;

    if (!real_tcgetattr)
        real_tcgetattr = dlsym(RTLD_NEXT, "tcgetattr");
    result = real_tcgetattr(fd, termios_p);
    if (result == 0 && fd >= 0 && fd < MAX_FD && kept_parity[fd] && kept_device[fd] == device_of(fd))
        termios_p->c_cflag |= kept_parity[fd];
    return result;
}
