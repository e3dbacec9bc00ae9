/*
 * winstub.c - stand-in for the Windows system DLLs the suite calls through P/Invoke
 * (user32.dll, dwmapi.dll, winspool.drv). Windows has them; Linux has not, so under Mono
 * each assembly's .dll.config/.exe.config maps those DLL names to libwinstub.so (<dllmap>).
 * It does what Linux can and answers as a PC without the feature would:
 *   - MessageBeep: no system sound here; succeeds silently.
 *   - GetAsyncKeyState: no global keyboard state; reports no key down.
 *   - GetSysColor/SetSysColors: the system colours are a table held in this process,
 *     starting from the Windows default scheme; SetSysColors changes it, GetSysColor reads it.
 *   - SendMessage: no Win32 window procedure behind Mono's handles; nothing handles it (0).
 *   - dwmapi ordinals #127/#131 (Get/SetColorizationParameters): a PC without desktop
 *     composition: DWM_E_COMPOSITIONDISABLED, parameters left untouched.
 *   - winspool OpenPrinterW/StartDocPrinterW/WritePrinter/...: raw print jobs go to spool files
 *     $WINSTUB_SPOOL/<printer>/<n>.prn (default /tmp/winspool).
 * Built by stubs/native/native.targets (gcc -shared -fPIC).
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <errno.h>
#include <time.h>
#include <unistd.h>
#include <sys/stat.h>

typedef int32_t BOOL;
typedef uint32_t DWORD;
typedef uint16_t WCHAR;

/* ---- user32 ---- */

BOOL MessageBeep(uint32_t type)
{
    (void)type;
    return 1;
}

int16_t GetAsyncKeyState(int32_t vkey)
{
    (void)vkey;
    return 0;
}

intptr_t SendMessage(void *hwnd, int32_t msg, intptr_t wparam, void *lparam)
{
    (void)hwnd; (void)msg; (void)wparam; (void)lparam;
    return 0;
}

/* Display modes (CambioRisoluzione): a PC whose display driver can't list or change modes. */
BOOL EnumDisplaySettingsA(const char *device, int32_t mode, void *devmode)
{
    (void)device; (void)mode; (void)devmode;
    return 0;
}

int32_t ChangeDisplaySettingsA(void *devmode, uint32_t flags)
{
    (void)devmode; (void)flags;
    return -1; /* DISP_CHANGE_FAILED */
}

#define N_SYSCOLORS 31
/* Windows default colours (COLORREF 0x00BBGGRR), COLOR_SCROLLBAR (0) .. COLOR_MENUBAR (30). */
static uint32_t syscolors[N_SYSCOLORS] = {
    0xC8C8C8, 0xA56E3A, 0xD1B499, 0xDBCDBF, 0xF0F0F0, 0xFFFFFF, 0x646464, 0x000000,
    0x000000, 0x000000, 0xB4B4B4, 0xFCF7F4, 0xABABAB, 0xFF9933, 0xFFFFFF, 0xF0F0F0,
    0xA0A0A0, 0x6D6D6D, 0x000000, 0x000000, 0xFFFFFF, 0x696969, 0xE3E3E3, 0x000000,
    0xE1FFFF, 0x000000, 0xCC6600, 0xEAD1B9, 0xF2E4D7, 0xFF9933, 0xF0F0F0
};

int32_t GetSysColor(int32_t index)
{
    if (index < 0 || index >= N_SYSCOLORS)
        return 0;
    return (int32_t)syscolors[index];
}

BOOL SetSysColors(int32_t count, const int32_t *elements, const uint32_t *rgb)
{
    int32_t i;
    if (count < 0 || (count > 0 && (!elements || !rgb)))
        return 0;
    for (i = 0; i < count; i++)
        if (elements[i] < 0 || elements[i] >= N_SYSCOLORS)
            return 0;
    for (i = 0; i < count; i++)
        syscolors[elements[i]] = rgb[i] & 0x00FFFFFF;
    return 1;
}

/* ---- dwmapi (imported by ordinal: dllentry #127 / #131 map here) ---- */

#define DWM_E_COMPOSITIONDISABLED ((int32_t)0x80263001)

int32_t DwmGetColorizationParameters(void *params)
{
    (void)params;
    return DWM_E_COMPOSITIONDISABLED;
}

int32_t DwmSetColorizationParameters(const void *params, int64_t unknown)
{
    (void)params; (void)unknown;
    return DWM_E_COMPOSITIONDISABLED;
}

/* ---- winspool.drv: raw jobs into spool files ---- */

typedef struct {
    char dir[1024];
    FILE *job;
} printer_t;

typedef struct {
    WCHAR *pDocName;
    WCHAR *pOutputFile;
    WCHAR *pDatatype;
} DOCINFOW;

static void wide_to_name(const WCHAR *w, char *out, size_t size)
{
    size_t n = 0;
    if (w)
        for (; *w && n + 1 < size; w++) {
            WCHAR c = *w;
            out[n++] = ((c >= 'a' && c <= 'z') || (c >= 'A' && c <= 'Z') ||
                        (c >= '0' && c <= '9') || c == '-' || c == '.') ? (char)c : '_';
        }
    if (n == 0 && size > 8)
        n = (size_t)snprintf(out, size, "default");
    out[n] = 0;
}

static void mkdirs(const char *path)
{
    char tmp[1024];
    char *p;
    snprintf(tmp, sizeof tmp, "%s", path);
    for (p = tmp + 1; *p; p++)
        if (*p == '/') { *p = 0; mkdir(tmp, 0777); *p = '/'; }
    mkdir(tmp, 0777);
}

BOOL OpenPrinterW(const WCHAR *name, void **handle, void *defaults)
{
    const char *root = getenv("WINSTUB_SPOOL");
    char printer[256];
    printer_t *p;
    (void)defaults;
    if (!handle)
        return 0;
    p = calloc(1, sizeof *p);
    if (!p)
        return 0;
    wide_to_name(name, printer, sizeof printer);
    snprintf(p->dir, sizeof p->dir, "%s/%s", (root && *root) ? root : "/tmp/winspool", printer);
    mkdirs(p->dir);
    *handle = p;
    return 1;
}

BOOL ClosePrinter(void *handle)
{
    printer_t *p = handle;
    if (!p)
        return 0;
    if (p->job)
        fclose(p->job);
    free(p);
    return 1;
}

DWORD StartDocPrinterW(void *handle, DWORD level, DOCINFOW *info)
{
    static unsigned counter;
    printer_t *p = handle;
    char doc[128], path[1400];
    (void)level;
    if (!p || p->job)
        return 0;
    wide_to_name(info ? info->pDocName : NULL, doc, sizeof doc);
    snprintf(path, sizeof path, "%s/%ld-%d-%u-%s.prn", p->dir, (long)time(NULL), (int)getpid(), ++counter, doc);
    p->job = fopen(path, "wb");
    return p->job ? counter : 0;
}

BOOL EndDocPrinter(void *handle)
{
    printer_t *p = handle;
    if (!p || !p->job)
        return 0;
    fclose(p->job);
    p->job = NULL;
    return 1;
}

BOOL StartPagePrinter(void *handle)
{
    printer_t *p = handle;
    return p && p->job ? 1 : 0;
}

BOOL EndPagePrinter(void *handle)
{
    printer_t *p = handle;
    if (!p || !p->job)
        return 0;
    fflush(p->job);
    return 1;
}

BOOL WritePrinter(void *handle, const void *bytes, DWORD count, DWORD *written)
{
    printer_t *p = handle;
    size_t n;
    if (written)
        *written = 0;
    if (!p || !p->job || (!bytes && count))
        return 0;
    n = fwrite(bytes, 1, count, p->job);
    if (written)
        *written = (DWORD)n;
    return n == count;
}
