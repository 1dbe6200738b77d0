/* Shared part of the Windows stand-ins (stubs/win32): the machine folder (the working directory) holds
   each Windows drive X: as its subfolder "x:", so a Windows path becomes a path there by turning '\' into '/'. */
#include <stdint.h>
#include <sys/stat.h>
static inline char *wpath(char *d, const char *s, size_t n)
{
	size_t i;
	for (i = 0; s && s[i] && i + 1 < n; i++) d[i] = s[i] == '\\' ? '/' : s[i];
	d[i] = 0;
	return d;
}
/* volume serial of a drive folder, stable while the folder lives: from its device and inode */
static inline uint32_t volser(const struct stat *st)
{
	return (uint32_t)(st->st_ino * 2654435761u) ^ (uint32_t)st->st_dev ^ 0x1A2B0000u;
}
