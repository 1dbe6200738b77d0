/* Stand-in for vb6stkit.dll's fCreateShellLink (the VB6 setup toolkit): writes the shortcut
   <folder>\<name>.lnk (Shell Link binary format) to <target>, the folder being taken from the Programs
   folder of the Start menu ("$(Programs)": the user's with fPrivate, all users' otherwise), as
   %USERPROFILE% / %ALLUSERSPROFILE% of the machine folder give it. Returns 1 when written, 0 otherwise. */
#define _GNU_SOURCE
#include <limits.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <sys/stat.h>
#include "win32.h"

/* resolves "." and ".." in a '/' path without touching the disk */
static void normalise(char *p)
{
	char *l = p, *s = p;
	while (*s) {
		char *f = strchrnul(s, '/');
		size_t n = f - s;
		if (n == 2 && !strncmp(s, "..", 2)) {
			if (l > p) l--;
			while (l > p && l[-1] != '/') l--;
		} else if (n && !(n == 1 && *s == '.')) {
			memmove(l, s, n);
			l += n;
			*l++ = '/';
		}
		s = *f ? f + 1 : f;
	}
	if (l > p) l--;
	*l = 0;
}

static void mot(FILE *f, uint32_t v, int n)
{
	while (n--) fputc(v & 0xFF, f), v >>= 8;
}

int fCreateShellLink(const char *dossier, const char *nom, const char *cible, const char *args, int prive, const char *parent)
{
	char p[PATH_MAX], c[PATH_MAX], cwd[PATH_MAX], lecteur[3] = "c:";
	const char *profil = getenv(prive ? "USERPROFILE" : "ALLUSERSPROFILE");
	struct stat st = { 0 }, vol = { 0 };
	if (strcmp(parent, "$(Programs)")) profil = parent; else if (!profil) return 0;
	snprintf(c, sizeof c, "%s%s/%s", profil, strcmp(parent, "$(Programs)") ? "" : "/Start Menu/Programs", dossier);
	wpath(p, c, sizeof p);
	normalise(p);
	for (char *s = p + 1; (s = strchr(s, '/')); *s++ = '/') *s = 0, mkdir(p, 0777);
	mkdir(p, 0777);
	snprintf(p + strlen(p), sizeof p - strlen(p), "/%s.lnk", nom);
	/* the target as Windows names it: a path inside the machine folder becomes "x:\..." */
	if (getcwd(cwd, sizeof cwd) && !strncmp(cible, cwd, strlen(cwd)) && cible[strlen(cwd)] == '/')
		cible += strlen(cwd) + 1;
	wpath(c, cible, sizeof c);
	for (char *s = c; *s; s++) if (*s == '/') *s = '\\';
	memcpy(lecteur, c, 2);
	stat(cible, &st);
	stat(lecteur, &vol);
	FILE *f = fopen(p, "wb");
	if (!f) return 0;
	static const unsigned char clsid[16] = { 1, 0x14, 2, 0, 0, 0, 0, 0, 0xC0, 0, 0, 0, 0, 0, 0, 0x46 };
	int na = args ? strlen(args) : 0, nc = strlen(c), tinfo = 0x1C + 0x11 + nc + 1 + 1;
	mot(f, 0x4C, 4);
	fwrite(clsid, 1, 16, f);
	mot(f, 0x2 | (na ? 0x20 : 0), 4); /* HasLinkInfo, HasArguments */
	mot(f, S_ISDIR(st.st_mode) ? 16 : 32, 4);
	for (int i = 0; i < 3; i++) {
		uint64_t t = ((uint64_t)(i == 0 ? st.st_ctime : i == 1 ? st.st_atime : st.st_mtime) + 11644473600ull) * 10000000ull;
		mot(f, (uint32_t)t, 4), mot(f, t >> 32, 4);
	}
	mot(f, st.st_size, 4), mot(f, 0, 4), mot(f, 1, 4), mot(f, 0, 2), mot(f, 0, 2), mot(f, 0, 4), mot(f, 0, 4);
	/* LinkInfo: VolumeID (fixed disk, serial of the drive folder) and LocalBasePath */
	mot(f, tinfo, 4), mot(f, 0x1C, 4), mot(f, 1, 4), mot(f, 0x1C, 4), mot(f, 0x1C + 0x11, 4), mot(f, 0, 4), mot(f, tinfo - 1, 4);
	mot(f, 0x11, 4), mot(f, 3, 4), mot(f, volser(&vol), 4), mot(f, 0x10, 4), fputc(0, f);
	fwrite(c, 1, nc + 1, f);
	fputc(0, f);
	if (na) mot(f, na, 2), fwrite(args, 1, na, f);
	mot(f, 0, 4);
	return !fclose(f);
}
