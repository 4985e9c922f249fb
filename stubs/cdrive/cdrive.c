/*
 * cdrive.c - stand-in for the Windows C: drive when the installer runs under
 * Mono on Linux.  LD_PRELOAD library that rewrites Windows paths in libc calls.
 *
 * Build:  gcc -shared -fPIC -O2 -o libcdrive.so cdrive.c -ldl   (or: make)
 * Use:    CDRIVE_ROOT=/abs/dir LD_PRELOAD=/abs/path/libcdrive.so mono Update.exe
 *         (CDRIVE_ROOT must be absolute; unset = "/", i.e. C:\X is /X)
 *
 * Why: Mono 6.8 treats '\' as an ordinary file-name character (MONO_IOMAP does
 * nothing there), so "C:\Allerel_Sistemas\UPDATE\x.gz" would be one odd file in
 * the current directory, and Path.Combine mixes in '/' ("C:\A\UPDATE/x.gz").
 *
 * Rule: a path holding "C:\" or "C:/" (c or C; the "C:" must start the string or
 * follow '/' or '\') is rewritten.  Everything before "C:" is dropped (Mono may
 * have prefixed the current directory: "/work/x/C:\A\B"), "C:" is replaced by
 * $CDRIVE_ROOT (default "/"), every '\' after it becomes '/', and runs of '/'
 * are collapsed:  C:\A\B/c.txt  ->  $CDRIVE_ROOT/A/B/c.txt.  Other paths are
 * passed through untouched.  Calls that create something (open/openat with
 * O_CREAT, creat, mkdir, rename/link target, fopen "w"/"a") on a rewritten path
 * first create the missing parent folders (mkdir -p of the dirname).
 */
#define _GNU_SOURCE
#undef _FORTIFY_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <dirent.h>
#include <unistd.h>
#include <utime.h>
#include <sys/stat.h>
#include <sys/statfs.h>
#include <sys/statvfs.h>
#include <sys/time.h>
#include <sys/types.h>

/* glibc >= 2.33 still exports these but no longer declares them */
int __xstat(int, const char *, struct stat *);
int __lxstat(int, const char *, struct stat *);
int __xstat64(int, const char *, struct stat64 *);
int __lxstat64(int, const char *, struct stat64 *);
int __fxstatat(int, int, const char *, struct stat *, int);
int __fxstatat64(int, int, const char *, struct stat64 *, int);

#define BUF (PATH_MAX + 64)
#define REAL(f) static __typeof__(f) *real_##f; \
    if (!real_##f) real_##f = (__typeof__(f) *)dlsym(RTLD_NEXT, #f)

/* Returns p itself, or buf holding the rewritten path. */
static const char *map(const char *p, char *buf)
{
    const char *s, *root;
    size_t n = 0;
    if (!p) return p;
    for (s = p; *s; s++)
        if ((*s == 'C' || *s == 'c') && s[1] == ':' && (s[2] == '\\' || s[2] == '/') &&
            (s == p || s[-1] == '/' || s[-1] == '\\'))
            break;
    if (!*s) return p;
    root = getenv("CDRIVE_ROOT");
    if (!root || !*root) root = "/";
    if (strlen(root) + strlen(s) + 2 >= BUF) return p;
    for (; *root; root++)                    /* root, collapsing '//' */
        if (*root != '/' || n == 0 || buf[n - 1] != '/') buf[n++] = *root;
    if (buf[n - 1] != '/') buf[n++] = '/';
    for (s += 2; *s; s++) {                  /* rest: '\' -> '/', collapse */
        char c = (*s == '\\') ? '/' : *s;
        if (c != '/' || buf[n - 1] != '/') buf[n++] = c;
    }
    buf[n] = 0;
    return buf;
}

/* mkdir -p of the directory part of an already-rewritten path. */
static void mkparents(const char *path)
{
    char tmp[BUF], *q;
    int saved = errno;
    REAL(mkdir);
    strncpy(tmp, path, sizeof tmp - 1);
    tmp[sizeof tmp - 1] = 0;
    for (q = tmp + 1; (q = strchr(q, '/')); q++) {
        *q = 0;
        real_mkdir(tmp, 0777);
        *q = '/';
    }
    errno = saved;
}

/* One-path wrappers: RET NAME(ARGS) with the path parameter named `path`. */
#define W(ret, f, params, args) ret f params { \
    char b[BUF]; REAL(f); path = map(path, b); return real_##f args; }
/* Same, creating the parent folders when the path was rewritten. */
#define WC(ret, f, params, args) ret f params { \
    char b[BUF]; const char *o = path; REAL(f); path = map(path, b); \
    if (path != o) { mkparents(path); } return real_##f args; }

W(int, stat, (const char *path, struct stat *st), (path, st))
W(int, lstat, (const char *path, struct stat *st), (path, st))
W(int, stat64, (const char *path, struct stat64 *st), (path, st))
W(int, lstat64, (const char *path, struct stat64 *st), (path, st))
W(int, __xstat, (int v, const char *path, struct stat *st), (v, path, st))
W(int, __lxstat, (int v, const char *path, struct stat *st), (v, path, st))
W(int, __xstat64, (int v, const char *path, struct stat64 *st), (v, path, st))
W(int, __lxstat64, (int v, const char *path, struct stat64 *st), (v, path, st))
W(int, fstatat, (int d, const char *path, struct stat *st, int fl), (d, path, st, fl))
W(int, fstatat64, (int d, const char *path, struct stat64 *st, int fl), (d, path, st, fl))
W(int, __fxstatat, (int v, int d, const char *path, struct stat *st, int fl), (v, d, path, st, fl))
W(int, __fxstatat64, (int v, int d, const char *path, struct stat64 *st, int fl), (v, d, path, st, fl))
W(int, statx, (int d, const char *path, int fl, unsigned m, struct statx *st), (d, path, fl, m, st))
W(int, statfs, (const char *path, struct statfs *st), (path, st))
W(int, statvfs, (const char *path, struct statvfs *st), (path, st))
W(int, access, (const char *path, int m), (path, m))
W(int, faccessat, (int d, const char *path, int m, int fl), (d, path, m, fl))
W(int, rmdir, (const char *path), (path))
W(int, unlink, (const char *path), (path))
W(int, unlinkat, (int d, const char *path, int fl), (d, path, fl))
W(DIR *, opendir, (const char *path), (path))
W(char *, realpath, (const char *path, char *res), (path, res))
W(int, chdir, (const char *path), (path))
W(int, utime, (const char *path, const struct utimbuf *t), (path, t))
W(int, utimes, (const char *path, const struct timeval t[2]), (path, t))
W(int, lutimes, (const char *path, const struct timeval t[2]), (path, t))
W(int, utimensat, (int d, const char *path, const struct timespec t[2], int fl), (d, path, t, fl))
W(int, chmod, (const char *path, mode_t m), (path, m))
W(int, fchmodat, (int d, const char *path, mode_t m, int fl), (d, path, m, fl))
W(int, truncate, (const char *path, off_t l), (path, l))
W(int, truncate64, (const char *path, off64_t l), (path, l))
W(ssize_t, readlink, (const char *path, char *buf, size_t sz), (path, buf, sz))
WC(int, mkdir, (const char *path, mode_t m), (path, m))
WC(int, mkdirat, (int d, const char *path, mode_t m), (d, path, m))
WC(int, creat, (const char *path, mode_t m), (path, m))
WC(int, creat64, (const char *path, mode_t m), (path, m))
WC(int, symlink, (const char *target, const char *path), (target, path))

/* open family: mode is only passed with O_CREAT / O_TMPFILE */
#define NEEDS_MODE(fl) (((fl) & O_CREAT) || ((fl) & O_TMPFILE) == O_TMPFILE)
#define WOPEN(f, pre, prearg) int f(pre const char *path, int fl, ...) { \
    char b[BUF]; const char *o = path; mode_t m = 0; REAL(f); \
    if (NEEDS_MODE(fl)) { va_list ap; va_start(ap, fl); m = va_arg(ap, int); va_end(ap); } \
    path = map(path, b); \
    if (path != o && (fl & O_CREAT)) mkparents(path); \
    return real_##f(prearg path, fl, m); }
#define COMMA ,
WOPEN(open, , )
WOPEN(open64, , )
WOPEN(openat, int d COMMA, d COMMA)
WOPEN(openat64, int d COMMA, d COMMA)

/* fopen: mkdir -p for writing / appending modes */
#define WFOPEN(f) FILE *f(const char *path, const char *mode) { \
    char b[BUF]; const char *o = path; REAL(f); path = map(path, b); \
    if (path != o && mode && (strchr(mode, 'w') || strchr(mode, 'a'))) mkparents(path); \
    return real_##f(path, mode); }
WFOPEN(fopen)
WFOPEN(fopen64)

/* two-path calls: both are rewritten, parents of the target are created
   (Mono 6.8 File.Move uses link()+unlink(), coreutils mv uses renameat2) */
int rename(const char *from, const char *to)
{
    char b1[BUF], b2[BUF]; const char *o = to; REAL(rename);
    from = map(from, b1); to = map(to, b2);
    if (to != o) mkparents(to);
    return real_rename(from, to);
}
int renameat(int fd, const char *from, int td, const char *to)
{
    char b1[BUF], b2[BUF]; const char *o = to; REAL(renameat);
    from = map(from, b1); to = map(to, b2);
    if (to != o) mkparents(to);
    return real_renameat(fd, from, td, to);
}
int link(const char *from, const char *to)
{
    char b1[BUF], b2[BUF]; const char *o = to; REAL(link);
    from = map(from, b1); to = map(to, b2);
    if (to != o) mkparents(to);
    return real_link(from, to);
}
int renameat2(int fd, const char *from, int td, const char *to, unsigned fl)
{
    char b1[BUF], b2[BUF]; const char *o = to; REAL(renameat2);
    from = map(from, b1); to = map(to, b2);
    if (to != o) mkparents(to);
    return real_renameat2(fd, from, td, to, fl);
}
