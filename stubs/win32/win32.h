/* Shared part of the Windows stand-ins (stubs/win32): the machine folder (the working directory) holds
   each Windows drive X: as its subfolder "x:", so a Windows path becomes a path there by turning '\' into '/'
   and, as Windows paths ignore case, by taking for a missing part the name that its folder holds in any case. */
#include <dirent.h>
#include <fcntl.h>
#include <limits.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
static inline char *wpath(char *d, const char *s, size_t n)
{
	size_t i;
	struct stat st;
	for (i = 0; s && s[i] && i + 1 < n; i++) d[i] = s[i] == '\\' ? '/' : s[i];
	d[i] = 0;
	if (!fstatat(AT_FDCWD, d, &st, AT_SYMLINK_NOFOLLOW)) return d;
	for (char *c = d, *f; ; c = f + 1) {
		char sep, dossier[PATH_MAX];
		int vu = 1;
		f = c + strcspn(c, "/");
		sep = *f;
		*f = 0;
		if (*c && fstatat(AT_FDCWD, d, &st, AT_SYMLINK_NOFOLLOW)) {
			struct dirent *e = NULL;
			DIR *r;
			snprintf(dossier, sizeof dossier, "%.*s", (int)(c - d), d);
			if ((r = opendir(*dossier ? dossier : "."))) {
				while ((e = readdir(r)) && strcasecmp(e->d_name, c));
				if ((vu = e != NULL)) memcpy(c, e->d_name, f - c);
				closedir(r);
			} else vu = 0;
		}
		*f = sep;
		if (!sep || !vu) return d;
	}
}
/* volume serial of a drive folder, stable while the folder lives: from its device and inode */
static inline uint32_t volser(const struct stat *st)
{
	return (uint32_t)(st->st_ino * 2654435761u) ^ (uint32_t)st->st_dev ^ 0x1A2B0000u;
}
