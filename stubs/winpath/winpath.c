/* Stand-in for Windows path handling, which this Mono (6.8, without MONO_IOMAP) lacks.
 * Loaded with LD_PRELOAD: every path that a file call is given has its backslashes read as
 * slashes, so "C:\室內設計中心\x.txt" (which Mono makes "<cwd>/C:\室內設計中心\x.txt") is the
 * file C:/室內設計中心/x.txt under the working folder. Paths without a backslash pass unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <fcntl.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <dirent.h>
#include <sys/stat.h>
#include <sys/types.h>
#include <utime.h>
#include <sys/time.h>
#include <unistd.h>

static const char *map(const char *p, char *buf) {
    if (!p || !strchr(p, '\\')) return p;
    size_t n = strlen(p);
    if (n >= 4096) return p;
    for (size_t i = 0; i <= n; i++) buf[i] = p[i] == '\\' ? '/' : p[i];
    return buf;
}

#define NEXT(name) static __typeof__(name) *real; if (!real) real = dlsym(RTLD_NEXT, #name)

int open(const char *p, int f, ...) {
    NEXT(open); char b[4096]; mode_t m = 0;
    if (f & (O_CREAT | O_TMPFILE)) { va_list a; va_start(a, f); m = va_arg(a, mode_t); va_end(a); }
    return real(map(p, b), f, m);
}
int open64(const char *p, int f, ...) {
    NEXT(open64); char b[4096]; mode_t m = 0;
    if (f & (O_CREAT | O_TMPFILE)) { va_list a; va_start(a, f); m = va_arg(a, mode_t); va_end(a); }
    return real(map(p, b), f, m);
}
int openat(int d, const char *p, int f, ...) {
    NEXT(openat); char b[4096]; mode_t m = 0;
    if (f & (O_CREAT | O_TMPFILE)) { va_list a; va_start(a, f); m = va_arg(a, mode_t); va_end(a); }
    return real(d, map(p, b), f, m);
}
int creat(const char *p, mode_t m) { NEXT(creat); char b[4096]; return real(map(p, b), m); }
FILE *fopen(const char *p, const char *m) { NEXT(fopen); char b[4096]; return real(map(p, b), m); }
FILE *fopen64(const char *p, const char *m) { NEXT(fopen64); char b[4096]; return real(map(p, b), m); }
int stat(const char *p, struct stat *s) { NEXT(stat); char b[4096]; return real(map(p, b), s); }
int lstat(const char *p, struct stat *s) { NEXT(lstat); char b[4096]; return real(map(p, b), s); }
int stat64(const char *p, struct stat64 *s) { NEXT(stat64); char b[4096]; return real(map(p, b), s); }
int lstat64(const char *p, struct stat64 *s) { NEXT(lstat64); char b[4096]; return real(map(p, b), s); }
int __xstat(int v, const char *p, struct stat *s) { NEXT(__xstat); char b[4096]; return real(v, map(p, b), s); }
int __lxstat(int v, const char *p, struct stat *s) { NEXT(__lxstat); char b[4096]; return real(v, map(p, b), s); }
int __xstat64(int v, const char *p, struct stat64 *s) { NEXT(__xstat64); char b[4096]; return real(v, map(p, b), s); }
int __lxstat64(int v, const char *p, struct stat64 *s) { NEXT(__lxstat64); char b[4096]; return real(v, map(p, b), s); }
int access(const char *p, int m) { NEXT(access); char b[4096]; return real(map(p, b), m); }
DIR *opendir(const char *p) { NEXT(opendir); char b[4096]; return real(map(p, b)); }
int mkdir(const char *p, mode_t m) { NEXT(mkdir); char b[4096]; return real(map(p, b), m); }
int rmdir(const char *p) { NEXT(rmdir); char b[4096]; return real(map(p, b)); }
int unlink(const char *p) { NEXT(unlink); char b[4096]; return real(map(p, b)); }
int rename(const char *o, const char *n) { NEXT(rename); char b[4096], c[4096]; return real(map(o, b), map(n, c)); }
int link(const char *o, const char *n) { NEXT(link); char b[4096], c[4096]; return real(map(o, b), map(n, c)); }
int chmod(const char *p, mode_t m) { NEXT(chmod); char b[4096]; return real(map(p, b), m); }
int utime(const char *p, const struct utimbuf *t) { NEXT(utime); char b[4096]; return real(map(p, b), t); }
int utimes(const char *p, const struct timeval t[2]) { NEXT(utimes); char b[4096]; return real(map(p, b), t); }
char *realpath(const char *p, char *r) { NEXT(realpath); char b[4096]; return real(map(p, b), r); }
ssize_t readlink(const char *p, char *r, size_t n) { NEXT(readlink); char b[4096]; return real(map(p, b), r, n); }
