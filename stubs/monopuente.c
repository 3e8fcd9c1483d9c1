/*
 * Bridges three gaps of Mono on Linux, loaded with LD_PRELOAD into the program (never part of it):
 *
 * 1. Mono's SerialPort sets and reads the modem-control lines (TIOCMBIS, TIOCMBIC, TIOCMGET,
 *    TIOCMSET) when it opens a port. A pseudo-terminal, such as the beacon stand-in's port, has no
 *    such lines and the kernel answers "Inappropriate ioctl for device", so the port never opens.
 *    Here those calls succeed on a terminal, and the lines read back as set.
 *
 * 2. A file created under a name that differs only in case from one that exists (the program
 *    reads user.bin and writes User.bin): MONO_IOMAP=all finds the existing file but this Mono
 *    still creates a new one. Here the existing file is opened, as on Windows.
 *
 * 3. Process.Start of a document or a folder: Mono first tries to run it as a program and then
 *    means to hand it to xdg-open, but this Mono gives up before it does. Here a document or folder
 *    that Mono checks for execution passes the check, and the exec that follows runs xdg-open with
 *    its path instead, as a desktop's shell would.
 */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <stdarg.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <unistd.h>

static int lineas = TIOCM_DTR | TIOCM_RTS;

int ioctl(int fd, unsigned long pedido, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, pedido);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real) real = dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, pedido, arg);
    if (r == 0 || errno != ENOTTY || !isatty(fd)) return r;
    switch (pedido) {
    case TIOCMBIS: lineas |= *(int *)arg; return 0;
    case TIOCMBIC: lineas &= ~*(int *)arg; return 0;
    case TIOCMSET: lineas = *(int *)arg; return 0;
    case TIOCMGET: *(int *)arg = lineas | TIOCM_CTS | TIOCM_DSR | TIOCM_CD; return 0;
    }
    return r;
}

static int (*real_stat)(const char *, struct stat *);

int open(const char *ruta, int flags, ...)
{
    static int (*real)(const char *, int, ...);
    va_list ap;
    va_start(ap, flags);
    mode_t modo = (flags & O_CREAT) ? va_arg(ap, mode_t) : 0;
    va_end(ap);
    if (!real) real = dlsym(RTLD_NEXT, "open");
    if (!real_stat) real_stat = dlsym(RTLD_NEXT, "stat");
    struct stat st;
    const char *barra = strrchr(ruta, '/');
    if ((flags & O_CREAT) && barra && real_stat(ruta, &st) != 0) {
        char carpeta[4096], otra[4096 + 256];
        snprintf(carpeta, sizeof carpeta, "%.*s", (int)(barra - ruta), ruta);
        DIR *d = opendir(carpeta[0] ? carpeta : "/");
        struct dirent *e;
        while (d && (e = readdir(d)))
            if (strcasecmp(e->d_name, barra + 1) == 0) {
                snprintf(otra, sizeof otra, "%s/%s", carpeta, e->d_name);
                closedir(d);
                return real(otra, flags, modo);
            }
        if (d) closedir(d);
    }
    return real(ruta, flags, modo);
}

/* The path with its backslashes turned into slashes, as MONO_IOMAP=all reads it; Mono leaves a
   trailing backslash, such as that of a folder, as it is. */
static const char *ruta_unix(const char *ruta, char *copia, size_t tam)
{
    strncpy(copia, ruta, tam - 1);
    copia[tam - 1] = 0;
    for (char *c = copia; *c; c++)
        if (*c == '\\') *c = '/';
    return copia;
}

/* A document (a regular file without execute permission) or a folder. */
static int es_documento(const char *ruta)
{
    struct stat st;
    char copia[4096];
    if (!real_stat) real_stat = dlsym(RTLD_NEXT, "stat");
    if (real_stat(ruta_unix(ruta, copia, sizeof copia), &st) != 0) return 0;
    return S_ISDIR(st.st_mode) || (S_ISREG(st.st_mode) && !(st.st_mode & 0111));
}

static __thread char comprobado[4096];

int access(const char *ruta, int modo)
{
    static int (*real)(const char *, int);
    if (!real) real = dlsym(RTLD_NEXT, "access");
    int r = real(ruta, modo);
    comprobado[0] = 0;
    if ((modo & X_OK) && es_documento(ruta)) {
        strncpy(comprobado, ruta, sizeof comprobado - 1);
        return 0;
    }
    return r;
}

int stat(const char *ruta, struct stat *st)
{
    char copia[4096];
    if (!real_stat) real_stat = dlsym(RTLD_NEXT, "stat");
    if (!comprobado[0] || strcmp(ruta, comprobado) != 0) return real_stat(ruta, st);
    /* Only right after its execution check does a document or folder pass for a file to run. */
    int r = real_stat(ruta_unix(ruta, copia, sizeof copia), st);
    comprobado[0] = 0;
    if (r == 0) st->st_mode = (st->st_mode & ~S_IFMT) | S_IFREG;
    return r;
}

int execve(const char *ruta, char *const argv[], char *const envp[])
{
    static int (*real)(const char *, char *const[], char *const[]);
    if (!real) real = dlsym(RTLD_NEXT, "execve");
    char copia[4096];
    if (es_documento(ruta)) {
        char *const abrir[] = { "xdg-open", (char *)ruta_unix(ruta, copia, sizeof copia), NULL };
        environ = (char **)envp;
        return execvp("xdg-open", abrir);
    }
    return real(ruta, argv, envp);
}
