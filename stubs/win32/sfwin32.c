/* Stand-in for the Windows DLL functions (kernel32, user32, gdi32, shell32, advapi32) that lie on the
 * programs' job paths. Each program's App.config maps those DLL names to this library (libsfwin32.so)
 * with Mono <dllmap> entries. Signatures follow the programs' Declare lines (VB Integer = int); strings
 * come as Mono marshals "A" strings (UTF-8) and are taken as they come.
 *
 * Fax printer: a device context that records what is drawn. StartDocA takes its target from
 * DOCINFO.lpszOutput or else from the environment variable SFW_PRINT_FILE (set by the fax station's
 * SetupPrinter; '\' is read as '/'). EndDoc writes the record AT that path, one item a line, numbers
 * in device units (pixels) (the programs wait for a file at that path before TerminatePrinter):
 *   T left top right bottom fontheight format text   DrawTextA; fontheight is the selected font's
 *                                                    character height (0: default font); text is UTF-8
 *                                                    to the end of the line, with \\ \n \r escaped
 *   L x1 y1 x2 y2 width                              a line drawn with the selected pen
 *   F file                                           ShellExecuteA "print" of that file (absolute path)
 * The station's TerminatePrinter renders the record into TIFF pages at the same path.
 *
 * Registry: HKLM\Software\<maker>\<product> (also under WOW6432Node) opens; its value whose name ends
 * in "Folder" (the install folder) reads as SFW_VIEWER_DIR, by default the folder of this library,
 * where the viewer stand-in SfwVw20.exe lands. Other keys and values give Windows' error codes.
 *
 * Mono passes a Declare's ByVal String as VB's VBByRefStr: after the call it decodes the first Length
 * (UTF-16 units) bytes of the buffer back into the caller's variable and throws on a cut UTF-8
 * sequence (and on Nothing). So each incoming string is, after use, cut to the whole characters that
 * fit in that many bytes, NUL-padded (give_back); ASCII text comes back unchanged.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <limits.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>
#include <X11/Xlib.h>

static void give_back(char *s)
{
	size_t units = 0, len = s ? strlen(s) : 0, keep = 0;
	for (size_t i = 0; i < len; i++)
		if ((s[i] & 0xC0) != 0x80)
			units += (unsigned char)s[i] >= 0xF0 ? 2 : 1;
	for (size_t i = 0; i <= units; i++)
		if (i == len || (s[i] & 0xC0) != 0x80)
			keep = i;
	if (s)
		memset(s + keep, 0, len - keep);
}

/* ---- kernel32 ---- */

void Sleep(unsigned ms)
{
	struct timespec t = { ms / 1000, (long)(ms % 1000) * 1000000L };
	while (nanosleep(&t, &t) == -1 && errno == EINTR)
		;
}

/* The Windows folder: WINDIR, else the home folder. */
unsigned GetWindowsDirectoryA(char *buf, unsigned size)
{
	const char *dir = getenv("WINDIR");
	if (!dir || !*dir)
		dir = getenv("HOME");
	if (!dir)
		dir = "/";
	size_t n = strlen(dir);
	if (!buf || n >= size)
		return n + 1;
	memcpy(buf, dir, n + 1);
	return n;
}

/* Mono maps drive C: (and a bare root) to "/", a fixed disk (3); other letters have no root (1). */
unsigned GetDriveTypeA(char *root)
{
	unsigned type = !root || !*root || *root == '/' || *root == '\\' || ((root[0] | 32) == 'c' && root[1] == ':') ? 3 : 1;
	give_back(root);
	return type;
}

/* ---- user32: PostMessageA through X, as Mono's X11 driver posts messages ---- */

static int ignore_error(Display *d, XErrorEvent *e) { (void)d; (void)e; return 0; }

int PostMessageA(unsigned hwnd, unsigned msg, int wParam, intptr_t lParam)
{
	if (!hwnd)
		return 0;
	Display *d = XOpenDisplay(NULL);
	if (!d)
		return 0;
	XEvent e;
	memset(&e, 0, sizeof e);
	e.xclient.type = ClientMessage;
	e.xclient.window = hwnd;
	e.xclient.message_type = XInternAtom(d, "_SWF_PostMessageAtom", False);
	e.xclient.format = 32;
	e.xclient.data.l[0] = hwnd;
	e.xclient.data.l[1] = msg;
	e.xclient.data.l[2] = wParam;
	e.xclient.data.l[3] = (long)lParam;
	/* A window that is gone gives BadWindow: caught here, not by the default handler (which exits). */
	int (*old)(Display *, XErrorEvent *) = XSetErrorHandler(ignore_error);
	int ok = XSendEvent(d, hwnd, False, 0, &e) != 0;
	XWindowAttributes a;
	ok = ok && XGetWindowAttributes(d, hwnd, &a);
	XSetErrorHandler(old);
	XCloseDisplay(d);
	return ok;
}

/* ---- gdi32/user32: the fax printer's device context ---- */

typedef struct { int kind, value; } Obj; /* kind 1: font (height), 2: pen (width); 0: free */
enum { FONT = 1, PEN = 2, NOBJ = 64, OBJ_BASE = 0x7000, DC_BASE = 0x6000 };
static Obj objs[NOBJ] = { { FONT, 0 }, { PEN, 1 } }; /* 0, 1: the DC's stock font and pen */
static struct {
	int hdc, job, page, font, pen, x, y;
	char *target, *buf;
	size_t len;
	FILE *rec;
} dc;

static char *unix_path(const char *p)
{
	char *s = strdup(p), *c;
	for (c = s; *c; c++)
		if (*c == '\\')
			*c = '/';
	return s;
}

static Obj *obj(int h) { return h >= OBJ_BASE && h < OBJ_BASE + NOBJ && objs[h - OBJ_BASE].kind ? &objs[h - OBJ_BASE] : NULL; }

static int new_obj(int kind, int value)
{
	for (int i = 2; i < NOBJ; i++)
		if (!objs[i].kind) {
			objs[i].kind = kind;
			objs[i].value = value;
			return OBJ_BASE + i;
		}
	return 0;
}

static void end_job(void)
{
	if (dc.rec)
		fclose(dc.rec);
	free(dc.buf);
	free(dc.target);
	dc.rec = NULL;
	dc.buf = dc.target = NULL;
	dc.job = dc.page = 0;
}

int CreateDCA(char *driver, char *device, int output, void *init)
{
	(void)output; (void)init;
	int none = !device || !*device;
	give_back(driver);
	give_back(device);
	if (none)
		return 0;
	end_job();
	dc.hdc = dc.hdc ? dc.hdc + 1 : DC_BASE;
	dc.font = OBJ_BASE;
	dc.pen = OBJ_BASE + 1;
	dc.x = dc.y = 0;
	return dc.hdc;
}

int DeleteDC(int hdc)
{
	if (!hdc || hdc != dc.hdc)
		return 0;
	end_job();
	dc.hdc = 0;
	return 1;
}

typedef struct { int cbSize; const char *lpszDocName, *lpszOutput; } DOCINFOA;

int StartDocA(int hdc, const DOCINFOA *di)
{
	static int jobs;
	const char *target = di && di->lpszOutput ? di->lpszOutput : getenv("SFW_PRINT_FILE");
	if (!hdc || hdc != dc.hdc || dc.job || !target || !*target)
		return -1;
	dc.rec = open_memstream(&dc.buf, &dc.len);
	if (!dc.rec)
		return -1;
	dc.target = unix_path(target);
	return dc.job = ++jobs;
}

int StartPage(int hdc) { return hdc && hdc == dc.hdc && dc.job ? (dc.page = 1) : -1; }

int EndPage(int hdc)
{
	if (!hdc || hdc != dc.hdc || !dc.page)
		return -1;
	dc.page = 0;
	return 1;
}

int AbortDoc(int hdc)
{
	if (!hdc || hdc != dc.hdc || !dc.job)
		return -1;
	end_job();
	return 1;
}

int EndDoc(int hdc)
{
	if (!hdc || hdc != dc.hdc || !dc.job)
		return -1;
	fclose(dc.rec);
	dc.rec = NULL;
	FILE *f = fopen(dc.target, "wb");
	int ok = f && fwrite(dc.buf, 1, dc.len, f) == dc.len;
	if (f && fclose(f))
		ok = 0;
	end_job();
	return ok ? 1 : -1;
}

int CreateFontA(int h, int w, int esc, int orient, int weight, int italic, int underline, int strike,
		int charset, int outprec, int clipprec, int quality, int pitch, char *face)
{
	give_back(face);
	(void)w; (void)esc; (void)orient; (void)weight; (void)italic; (void)underline; (void)strike;
	(void)charset; (void)outprec; (void)clipprec; (void)quality; (void)pitch; (void)face;
	return new_obj(FONT, h < 0 ? -h : h);
}

int CreatePen(int style, int width, int color)
{
	(void)style; (void)color;
	return new_obj(PEN, width > 0 ? width : 1);
}

int SelectObject(int hdc, int h)
{
	Obj *o = obj(h);
	if (!hdc || hdc != dc.hdc || !o)
		return 0;
	int *cur = o->kind == FONT ? &dc.font : &dc.pen, old = *cur;
	*cur = h;
	return old;
}

int DeleteObject(int h)
{
	Obj *o = obj(h);
	if (!o || h < OBJ_BASE + 2 || h == dc.font || h == dc.pen)
		return 0;
	o->kind = 0;
	return 1;
}

int MoveToEx(int hdc, int x, int y, int lastPoint)
{
	(void)lastPoint;
	if (!hdc || hdc != dc.hdc)
		return 0;
	dc.x = x;
	dc.y = y;
	return 1;
}

int LineTo(int hdc, int x, int y)
{
	if (!hdc || hdc != dc.hdc)
		return 0;
	if (dc.page)
		fprintf(dc.rec, "L %d %d %d %d %d\n", dc.x, dc.y, x, y, obj(dc.pen)->value);
	dc.x = x;
	dc.y = y;
	return 1;
}

typedef struct { int left, top, right, bottom; } RECT;

/* The caller counts in its ANSI code page's bytes (Shift-JIS: one byte for ASCII and half-width
 * katakana, two for other characters): count is turned into that many characters of the UTF-8 text. */
static size_t ansi_prefix(const unsigned char *s, int count)
{
	size_t i = 0;
	for (int used = 0; s[i]; ) {
		unsigned c = s[i], n = c < 0x80 ? 1 : c < 0xE0 ? 2 : c < 0xF0 ? 3 : 4, cp = c;
		if (n == 3)
			cp = (c & 15) << 12 | (s[i + 1] & 63) << 6 | (s[i + 2] & 63);
		used += c < 0x80 || (cp >= 0xFF61 && cp <= 0xFF9F) ? 1 : 2;
		if (count >= 0 && used > count)
			break;
		i += n;
	}
	return i;
}

int DrawTextA(int hdc, char *text, int count, RECT *rc, unsigned format)
{
	if (!hdc || hdc != dc.hdc || !text || !rc) {
		give_back(text);
		return 0;
	}
	int height = obj(dc.font)->value;
	if (dc.page) {
		fprintf(dc.rec, "T %d %d %d %d %d %u ", rc->left, rc->top, rc->right, rc->bottom, height, format);
		for (size_t i = 0, n = ansi_prefix((const unsigned char *)text, count); i < n; i++) {
			char c = text[i];
			if (c == '\\' || c == '\n' || c == '\r') {
				fputc('\\', dc.rec);
				c = c == '\n' ? 'n' : c == '\r' ? 'r' : c;
			}
			fputc(c, dc.rec);
		}
		fputc('\n', dc.rec);
	}
	give_back(text);
	return height ? height : 16;
}

/* ---- shell32: "print" hands the file to the fax printer ---- */

static int print_file(const char *op, const char *file)
{
	const char *target = getenv("SFW_PRINT_FILE");
	if (!op || strcasecmp(op, "print") || !target || !*target)
		return 31; /* SE_ERR_NOASSOC: nothing prints this */
	if (!file)
		return 2;
	char *in = unix_path(file), *out = unix_path(target), full[PATH_MAX];
	int ret = 42; /* above 32: done */
	if (!realpath(in, full)) {
		ret = errno == ENOENT ? 2 : 3;
	} else {
		FILE *f = fopen(out, "wb");
		if (!f || fprintf(f, "F %s\n", full) < 0)
			ret = 3;
		if (f && fclose(f))
			ret = 3;
	}
	free(in);
	free(out);
	return ret;
}

int ShellExecuteA(int hwnd, char *op, char *file, char *params, char *dir, int show)
{
	(void)hwnd; (void)show;
	int ret = print_file(op, file);
	give_back(op);
	give_back(file);
	give_back(params);
	give_back(dir);
	return ret;
}

/* ---- advapi32: the install folder of the viewer ---- */

enum { HKLM = (int)0x80000002, HKEY_INSTALL = 0x5100 };

static int install_key(const char *s)
{
	if (!s || strncasecmp(s, "Software\\", 9))
		return 0;
	s += 9;
	if (!strncasecmp(s, "WOW6432Node\\", 12))
		s += 12;
	const char *sep = strchr(s, '\\');
	return sep && sep > s && sep[1] && !strchr(sep + 1, '\\');
}

static int root_key(int h) { return (unsigned)h >= 0x80000000u && (unsigned)h <= 0x80000006u; }

int RegOpenKeyExA(int hKey, char *sub, int options, int sam, int *result)
{
	(void)options; (void)sam;
	int ret = !result ? 87 /* ERROR_INVALID_PARAMETER */
		: !root_key(hKey) && hKey != HKEY_INSTALL ? 6 /* ERROR_INVALID_HANDLE */
		: hKey != HKLM || !install_key(sub) ? 2 /* ERROR_FILE_NOT_FOUND */ : 0;
	if (!ret)
		*result = HKEY_INSTALL;
	give_back(sub);
	return ret;
}

static const char *viewer_dir(void)
{
	static char dir[PATH_MAX];
	const char *env = getenv("SFW_VIEWER_DIR");
	Dl_info info;
	if (env && *env)
		return env;
	if (!dladdr((void *)viewer_dir, &info) || !info.dli_fname || !realpath(info.dli_fname, dir))
		return ".";
	*strrchr(dir, '/') = 0;
	return dir;
}

/* As Declared for REG_SZ: lpType passed ByVal (0), lpData a string buffer of *cb bytes. */
int RegQueryValueExA(int hKey, char *name, int reserved, int type, char *data, int *cb)
{
	(void)reserved; (void)type;
	size_t len = name ? strlen(name) : 0;
	int folder = len >= 6 && !strcasecmp(name + len - 6, "Folder");
	give_back(name);
	if (hKey != HKEY_INSTALL)
		return root_key(hKey) ? 2 : 6;
	if (!folder)
		return 2;
	const char *dir = viewer_dir();
	int n = strlen(dir) + 1;
	if (!cb)
		return data ? 87 : 0;
	if (data && *cb < n) {
		*cb = n;
		return 234; /* ERROR_MORE_DATA */
	}
	if (data)
		memcpy(data, dir, n);
	*cb = n;
	return 0;
}

int RegCloseKey(int hKey) { return hKey == HKEY_INSTALL || root_key(hKey) ? 0 : 6; }
