/* ptyfix.so: LD_PRELOAD helper for tests, so that Mono's SerialPort can open a
 * pseudo-terminal (the socat pty standing in for the Z-D-OUT module's port).
 * On a pty the modem-line (TIOCMGET/SET/BIS/BIC) and serial_struct ioctls fail with ENOTTY, and
 * tcsetattr fails with EINVAL when even/odd parity (PARENB) is asked for; here
 * those failures are answered with success. Every other call, and every call
 * that succeeds, passes through unchanged, so on a real port it changes nothing.
 * Build: gcc -shared -fPIC -O2 -o stubs/ptyfix.so stubs/ptyfix.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <linux/serial.h>

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r == -1 && errno == ENOTTY) {
        switch (req) {
        case TIOCMGET:
            if (arg) *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
            return 0;
        case TIOCGSERIAL:
            if (arg) { memset(arg, 0, sizeof(struct serial_struct)); ((struct serial_struct *)arg)->baud_base = 115200; }
            return 0;
        case TIOCMSET: case TIOCMBIS: case TIOCMBIC: case TIOCSSERIAL:
            return 0;
        }
    }
    return r;
}

int tcsetattr(int fd, int act, const struct termios *t)
{
    static int (*real)(int, int, const struct termios *);
    if (!real) real = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    int r = real(fd, act, t);
    if (r == -1 && errno == EINVAL && t && (t->c_cflag & PARENB)) return 0;
    return r;
}
