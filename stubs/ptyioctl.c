/* Заглушка для Mono (LD_PRELOAD): SerialPort в Mono 6.8 задаёт DTR и RTS вызовами
   ioctl TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC, которые псевдотерминал отвергает
   ("Inappropriate ioctl for device"), и порт не открывается. Здесь эти четыре вызова
   на псевдотерминале считаются успешными; остальное идёт в libc без изменений. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <string.h>
#include <unistd.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int rc = real(fd, request, arg);
    if (rc < 0 && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        char *name = ttyname(fd);
        if (name && strncmp(name, "/dev/pts/", 9) == 0) {
            if (request == TIOCMGET)
                *(int *)arg = 0;
            return 0;
        }
    }
    return rc;
}
