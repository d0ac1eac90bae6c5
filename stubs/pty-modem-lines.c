/* Stand-in for a serial port's modem lines, part of the GPS receiver stand-in (gps-receiver.sh):
 * an LD_PRELOAD library for a pseudo-terminal. A serial port answers the modem-line ioctls
 * (TIOCMGET, TIOCMSET, TIOCMBIS, TIOCMBIC); a pseudo-terminal answers them with ENOTTY, and Mono's
 * SerialPort.Open then throws "Inappropriate ioctl for device". For a pseudo-terminal this library
 * answers them as a serial port whose other side has its lines up (CTS, DSR, CD): DTR and RTS are
 * kept per descriptor as they are set, up at first. Every other call goes on to the real ioctl.
 * Built by gps-receiver.sh: gcc -shared -fPIC -o pty-modem-lines.so pty-modem-lines.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>

#define DESCRIPTORS 1024

/* Per descriptor: the pseudo-terminal it was last seen on, and its DTR and RTS lines. */
static dev_t device[DESCRIPTORS];
static int lines[DESCRIPTORS];

/* Unix98 pseudo-terminal slaves (/dev/pts/N) have the majors 136 to 143. A descriptor seen on
 * another terminal than before starts with DTR and RTS up, as a serial port does when opened. */
static int is_pseudo_terminal(int fd) {
    struct stat st;
    if (fd < 0 || fd >= DESCRIPTORS || fstat(fd, &st) != 0 || !S_ISCHR(st.st_mode)) return 0;
    if (major(st.st_rdev) < 136 || major(st.st_rdev) > 143) return 0;
    if (device[fd] != st.st_rdev) {
        device[fd] = st.st_rdev;
        lines[fd] = TIOCM_DTR | TIOCM_RTS;
    }
    return 1;
}

int ioctl(int fd, unsigned long request, ...) {
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int is_modem_call = request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC;
    if (!is_modem_call || !is_pseudo_terminal(fd)) return real_ioctl(fd, request, arg);
    int *value = arg, out = TIOCM_DTR | TIOCM_RTS;
    if (request == TIOCMGET) *value = lines[fd] | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
    else if (request == TIOCMSET) lines[fd] = *value & out;
    else if (request == TIOCMBIS) lines[fd] |= *value & out;
    else lines[fd] &= ~(*value & out);
    return 0;
}
