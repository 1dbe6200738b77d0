/* Stand-in for shell32.dll's SHGetFileInfo, for what the program asks of it (AdvancedFileSysInfo.GetIcon):
   the icon of a file type (SHGFI_ICON, small or large), drawn through libgdiplus as the handle that
   System.Drawing.Icon.FromHandle takes here. With no file type registered, every file gets the plain
   document icon Windows shows for an unknown type, and a folder (attribute 16) the folder icon. */
#include <stdint.h>

typedef struct { void *hIcon; int iIcon; uint32_t dwAttributes; char *szDisplayName, *szTypeName; } SHFILEINFO;
typedef struct { uint32_t version; void *debug; int nothread, nocodecs; } GdiplusStartupInput;

int GdiplusStartup(uintptr_t *token, const GdiplusStartupInput *in, void *out);
int GdipCreateBitmapFromScan0(int w, int h, int stride, int format, void *scan0, void **bitmap);
int GdipBitmapSetPixel(void *bitmap, int x, int y, uint32_t argb);
int GdipCreateHICONFromBitmap(void *bitmap, void **hicon);
int GdipDisposeImage(void *image);

#define SHGFI_ICON 0x100
#define SHGFI_SMALLICON 0x1
#define SHGFI_SYSICONINDEX 0x4000

uintptr_t SHGetFileInfo(const char *chemin, uint32_t attributs, SHFILEINFO *fi, unsigned taille, unsigned drapeaux)
{
	static uintptr_t jeton;
	GdiplusStartupInput in = { 1, 0, 0, 0 };
	int dossier = attributs & 16, n = drapeaux & SHGFI_SMALLICON ? 16 : 32, x, y;
	void *bmp;
	if (!(drapeaux & (SHGFI_ICON | SHGFI_SYSICONINDEX))) return 0;
	fi->iIcon = dossier ? 3 : 0;
	if (!(drapeaux & SHGFI_ICON)) return 1;
	if (!jeton && GdiplusStartup(&jeton, &in, 0)) return 0;
	if (GdipCreateBitmapFromScan0(n, n, 0, 0x26200A, 0, &bmp)) return 0;
	for (y = n / 8; y < n; y++)
		for (x = dossier ? 0 : n / 8; x < (dossier ? n : n - n / 8); x++) {
			int bord = y == n / 8 || y == n - 1 || x == (dossier ? 0 : n / 8) || x == (dossier ? n - 1 : n - n / 8 - 1);
			GdipBitmapSetPixel(bmp, x, y, bord ? 0xFF606060 : dossier ? 0xFFF0D060 : 0xFFFFFFFF);
		}
	GdipCreateHICONFromBitmap(bmp, &fi->hIcon);
	GdipDisposeImage(bmp);
	return fi->hIcon != 0;
}
