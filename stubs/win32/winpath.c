/* Stand-in for the '\' separator of Windows paths: an LD_PRELOAD library that turns '\' into '/' in the
   file paths handed to the C library by Mono, libgdiplus and Mono's FileSystemWatcher (inotify), and makes
   mkdir create the missing parents of such a path (Mono walks the parents by '/' only). */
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

static const char *map(const char *p, char *b)
{
	return p && strchr(p, '\\') ? wpath(b, p, PATH_MAX) : p;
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
