/* Stand-in for the '\' separator of Windows paths and for their ignoring of case: an LD_PRELOAD library that
   turns '\' into '/' in the file paths handed to the C library by Mono, libgdiplus, Mono's FileSystemWatcher
   (inotify) and the programs started (execve), finds a missing part of a path that has '\' or ':' (a drive) in
   any case (wpath), and makes mkdir create the missing parents of such a path (Mono walks them by '/' only). */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <utime.h>
#include <sys/inotify.h>
#include <sys/time.h>
#include "win32.h"

/* a Windows path: one with '\' or ':' (a drive "x:") */
static const char *map(const char *p, char *b)
{
	return p && strpbrk(p, "\\:") ? wpath(b, p, PATH_MAX) : p;
}

#define W(ret, name, args, call) ret name args { static ret (*f) args; char b[PATH_MAX], c[PATH_MAX]; \
	(void)c; if (!f) f = dlsym(RTLD_NEXT, #name); return f call; }

W(FILE *, fopen, (const char *p, const char *m), (map(p, b), m))
W(int, stat, (const char *p, struct stat *s), (map(p, b), s))
W(int, lstat, (const char *p, struct stat *s), (map(p, b), s))
W(DIR *, opendir, (const char *p), (map(p, b)))
W(int, rmdir, (const char *p), (map(p, b)))
W(int, unlink, (const char *p), (map(p, b)))
W(int, access, (const char *p, int m), (map(p, b), m))
W(int, chmod, (const char *p, mode_t m), (map(p, b), m))
W(char *, realpath, (const char *p, char *r), (map(p, b), r))
W(int, utime, (const char *p, const struct utimbuf *t), (map(p, b), t))
W(int, utimes, (const char *p, const struct timeval t[2]), (map(p, b), t))
W(int, rename, (const char *p, const char *q), (map(p, b), map(q, c)))
W(int, link, (const char *p, const char *q), (map(p, b), map(q, c)))
W(int, execve, (const char *p, char *const a[], char *const e[]), (map(p, b), a, e))
W(int, inotify_add_watch, (int fd, const char *p, uint32_t m), (fd, map(p, b), m))

int open(const char *p, int fl, ...)
{
	static int (*f)(const char *, int, ...);
	char b[PATH_MAX];
	va_list a;
	va_start(a, fl);
	mode_t m = va_arg(a, mode_t);
	va_end(a);
	if (!f) f = dlsym(RTLD_NEXT, "open");
	return f(map(p, b), fl, m);
}

int mkdir(const char *p, mode_t m)
{
	static int (*f)(const char *, mode_t);
	char b[PATH_MAX];
	const char *q = map(p, b);
	if (!f) f = dlsym(RTLD_NEXT, "mkdir");
	if (q == b)
		for (char *s = b + 1; (s = strchr(s, '/')); *s++ = '/') {
			*s = 0;
			f(b, m);
		}
	return f(q, m);
}
