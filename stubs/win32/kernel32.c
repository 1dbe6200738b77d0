/* Stand-in for the kernel32.dll functions that the program declares (FindFirstFileA, FindNextFileA,
   FindClose, GetDriveTypeA, GetDiskFreeSpaceExA, GetWindowsDirectoryA, GetSystemDirectoryA,
   GetVolumeInformationA), working on the machine folder, where drive X: is the subfolder "x:". */
#define _GNU_SOURCE
#include <dirent.h>
#include <fnmatch.h>
#include <limits.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/statvfs.h>
#include "win32.h"

typedef struct { uint32_t lo, hi; } FILETIME;
typedef struct {
	uint32_t attr;
	FILETIME crea, acces, ecrit;
	uint32_t taillehaut, taillebas, res0, res1;
	char nom[260], court[14];
} WIN32_FIND_DATAA;

typedef struct { struct dirent **l; int n, i, racine; char dir[PATH_MAX], motif[260]; } RECH;
static RECH *rech[256];

static int estracine(const char *p) /* "x:" or "x:/" */
{
	return p[0] && p[1] == ':' && (!p[2] || (p[2] == '/' && !p[3]));
}

static int rang(const char *n)
{
	return !strcmp(n, ".") ? 0 : !strcmp(n, "..") ? 1 : 2;
}

/* NTFS order: "." and ".." first, then by name regardless of case */
static int ordre(const struct dirent **a, const struct dirent **b)
{
	int r = rang((*a)->d_name) - rang((*b)->d_name);
	return r ? r : strcasecmp((*a)->d_name, (*b)->d_name);
}

static FILETIME ft(time_t t)
{
	uint64_t v = ((uint64_t)t + 11644473600ull) * 10000000ull;
	return (FILETIME){ (uint32_t)v, (uint32_t)(v >> 32) };
}

static int suivant(RECH *h, WIN32_FIND_DATAA *d)
{
	char p[PATH_MAX];
	struct stat st;
	while (h->i < h->n) {
		const char *n = h->l[h->i++]->d_name;
		if ((h->racine && rang(n) < 2) || fnmatch(h->motif, n, FNM_CASEFOLD)) continue;
		snprintf(p, sizeof p, "%s/%s", h->dir, n);
		if (stat(p, &st)) continue;
		memset(d, 0, sizeof *d);
		d->attr = S_ISDIR(st.st_mode) ? 16 : 32;
		d->crea = ft(st.st_ctime);
		d->acces = ft(st.st_atime);
		d->ecrit = ft(st.st_mtime);
		if (!S_ISDIR(st.st_mode)) {
			d->taillehaut = (uint64_t)st.st_size >> 32;
			d->taillebas = (uint32_t)st.st_size;
		}
		strncpy(d->nom, n, sizeof d->nom - 1);
		return 1;
	}
	return 0;
}

int FindClose(int h)
{
	RECH *r = h > 0 && h <= 256 ? rech[h - 1] : NULL;
	if (!r) return 0;
	while (r->n > 0) free(r->l[--r->n]);
	free(r->l);
	free(r);
	rech[h - 1] = NULL;
	return 1;
}

int FindFirstFileA(const char *motif, WIN32_FIND_DATAA *d)
{
	int h;
	for (h = 0; h < 256 && rech[h]; h++);
	if (h == 256) return -1;
	RECH *r = calloc(1, sizeof *r);
	wpath(r->dir, motif, sizeof r->dir);
	char *s = strrchr(r->dir, '/');
	strncpy(r->motif, s ? s + 1 : r->dir, sizeof r->motif - 1);
	if (!strcmp(r->motif, "*.*")) strcpy(r->motif, "*");
	if (s) s[s == r->dir] = 0; else strcpy(r->dir, ".");
	r->racine = estracine(r->dir);
	r->n = scandir(r->dir, &r->l, NULL, ordre);
	rech[h] = r;
	if (r->n < 0) r->n = 0;
	if (suivant(r, d)) return h + 1;
	FindClose(h + 1);
	return -1;
}

int FindNextFileA(int h, WIN32_FIND_DATAA *d)
{
	return h > 0 && h <= 256 && rech[h - 1] && suivant(rech[h - 1], d);
}

/* 3 (fixed disk) for an existing drive folder, 1 (no root directory) otherwise */
int GetDriveTypeA(const char *racine)
{
	char p[PATH_MAX];
	struct stat st;
	wpath(p, racine, sizeof p);
	return estracine(p) && !stat(p, &st) && S_ISDIR(st.st_mode) ? 3 : 1;
}

int GetDiskFreeSpaceExA(const char *dossier, uint64_t *dispo, uint64_t *total, uint64_t *libre)
{
	char p[PATH_MAX];
	struct statvfs v;
	if (statvfs(wpath(p, dossier, sizeof p), &v)) return 0;
	if (dispo) *dispo = (uint64_t)v.f_bavail * v.f_frsize;
	if (total) *total = (uint64_t)v.f_blocks * v.f_frsize;
	if (libre) *libre = (uint64_t)v.f_bfree * v.f_frsize;
	return 1;
}

static unsigned copie(char *tampon, unsigned taille, const char *s)
{
	unsigned n = strlen(s);
	if (!tampon || taille <= n) return n + 1;
	memcpy(tampon, s, n + 1);
	return n;
}

unsigned GetWindowsDirectoryA(char *tampon, unsigned taille)
{
	return copie(tampon, taille, "c:\\windows");
}

unsigned GetSystemDirectoryA(char *tampon, unsigned taille)
{
	return copie(tampon, taille, "c:\\windows\\system32");
}

int GetVolumeInformationA(const char *racine, char *nomvol, unsigned taillenom, uint32_t *serie,
	uint32_t *longmax, uint32_t *drapeaux, char *nomfs, unsigned taillefs)
{
	char p[PATH_MAX];
	struct stat st;
	wpath(p, racine, sizeof p);
	if (!estracine(p) || stat(p, &st) || !S_ISDIR(st.st_mode)) return 0;
	if (nomvol && taillenom) *nomvol = 0;
	if (serie) *serie = volser(&st);
	if (longmax) *longmax = 255;
	if (drapeaux) *drapeaux = 0x6; /* case preserved, unicode names */
	if (nomfs && taillefs && copie(nomfs, taillefs, "NTFS") > 4) *nomfs = 0;
	return 1;
}
