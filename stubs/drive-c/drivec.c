/* Stand-in for Windows' drive C: under Mono on Linux (LD_PRELOAD).
 * A path that holds "C:\" (or "c:\") at its start or just after a '/' is mapped to
 * $DRIVE_C/<the rest, with '\' turned into '/'>. Mono prefixes relative paths with the
 * current folder, e.g. "/home/u/C:\TaltaZo\a.xml", hence the search after a '/'.
 * Only the libc calls that Mono's System.IO and libgdiplus make for the program's files. */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/time.h>
#include <sys/types.h>
#include <unistd.h>
#include <utime.h>

/* Writes the mapped path into buf and returns it, or returns path itself when it is no C: path. */
static const char *map(const char *path, char *buf)
{
    const char *p, *root = getenv("DRIVE_C");
    if (!path || !root)
        return path;
    for (p = path; (p = strchr(p, ':')) != NULL; p++) {
        if (p > path && (p[-1] == 'C' || p[-1] == 'c') && p[1] == '\\' && (p - 1 == path || p[-2] == '/'))
            break;
    }
    if (!p)
        return path;
    if (snprintf(buf, PATH_MAX, "%s/%s", root, p + 2) >= PATH_MAX)
        return path;
    for (char *q = buf + strlen(root); *q; q++)
        if (*q == '\\')
            *q = '/';
    return buf;
}

/* Creates the missing parents of a mapped path, as CreateDirectory does on Windows. */
static void parents(const char *mapped, int (*real_mkdir)(const char *, mode_t))
{
    char tmp[PATH_MAX];
    strncpy(tmp, mapped, PATH_MAX - 1);
    tmp[PATH_MAX - 1] = 0;
    for (char *q = tmp + 1; *q; q++)
        if (*q == '/') {
            *q = 0;
            real_mkdir(tmp, 0777);
            *q = '/';
        }
}

#define REAL(name) static __typeof__(name) *real_##name; if (!real_##name) real_##name = dlsym(RTLD_NEXT, #name)

int open(const char *path, int flags, ...)
{
    char buf[PATH_MAX]; mode_t mode = 0; va_list ap;
    REAL(open);
    if (flags & (O_CREAT | O_TMPFILE)) { va_start(ap, flags); mode = va_arg(ap, mode_t); va_end(ap); }
    return real_open(map(path, buf), flags, mode);
}

int open64(const char *path, int flags, ...)
{
    char buf[PATH_MAX]; mode_t mode = 0; va_list ap;
    REAL(open64);
    if (flags & (O_CREAT | O_TMPFILE)) { va_start(ap, flags); mode = va_arg(ap, mode_t); va_end(ap); }
    return real_open64(map(path, buf), flags, mode);
}

#define PATHCALL(ret, name, params, args) \
    ret name params { char buf[PATH_MAX]; REAL(name); return real_##name args; }

PATHCALL(int, stat, (const char *path, struct stat *st), (map(path, buf), st))
PATHCALL(int, lstat, (const char *path, struct stat *st), (map(path, buf), st))
PATHCALL(int, stat64, (const char *path, struct stat64 *st), (map(path, buf), st))
PATHCALL(int, lstat64, (const char *path, struct stat64 *st), (map(path, buf), st))
PATHCALL(int, access, (const char *path, int mode), (map(path, buf), mode))
PATHCALL(int, rmdir, (const char *path), (map(path, buf)))
PATHCALL(int, unlink, (const char *path), (map(path, buf)))
PATHCALL(int, chmod, (const char *path, mode_t mode), (map(path, buf), mode))
PATHCALL(int, utime, (const char *path, const struct utimbuf *t), (map(path, buf), t))
PATHCALL(int, utimes, (const char *path, const struct timeval t[2]), (map(path, buf), t))
PATHCALL(DIR *, opendir, (const char *path), (map(path, buf)))
PATHCALL(FILE *, fopen, (const char *path, const char *mode), (map(path, buf), mode))
PATHCALL(FILE *, fopen64, (const char *path, const char *mode), (map(path, buf), mode))

int mkdir(const char *path, mode_t mode)
{
    char buf[PATH_MAX];
    const char *m = map(path, buf);
    REAL(mkdir);
    if (m != path)
        parents(m, real_mkdir);
    return real_mkdir(m, mode);
}

int rename(const char *from, const char *to)
{
    char b1[PATH_MAX], b2[PATH_MAX];
    REAL(rename);
    return real_rename(map(from, b1), map(to, b2));
}
