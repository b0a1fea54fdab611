/* Stands in for the Windows system DLLs (shell32, user32, gdi32) that 001_coRTex declares and that
 * its start path and jobs reach under Mono, where they don't exist:
 *  - SHGetFileInfo (SystemFileIconsManager.vb): the shell icon of a file or folder, asked by the
 *    directory tree of the Quick Files form, which the program makes while it starts. Here it
 *    answers a plain drawn icon of the size asked (16 small, 32 large) and an icon index that tells
 *    folders from files, the two kinds the callers ask for.
 *  - DestroyIcon (SystemFileIconsManager.vb, MacCursor.vb): frees such an icon.
 *  - GetIconInfo, CreateIconIndirect (user32) and DeleteObject (gdi32), MacCursor.vb: the graph
 *    views' text cursor copies an icon's mask and colour bitmaps and builds a cursor from them.
 *    The icon it has is a GDI+ image (see below), with no GDI bitmaps behind it to copy, so they
 *    answer as Windows does when there is no icon to copy: GetIconInfo fails and leaves the info
 *    as it is, CreateIconIndirect with no bitmaps makes no cursor (a zero handle, which WinForms
 *    under Mono shows as the plain cursor), and DeleteObject of no object fails.
 *  - Sleep (kernel32, GlobalScope.vb): waits the milliseconds asked, as the wizards, the workflow
 *    and the progress popups do between steps.
 *  - OpenProcess, GetExitCodeProcess and CloseHandle (kernel32, Sky/SkyHelper.vb): the Sky helper
 *    that starts a program, waits for it and closes its handle; the process id serves as its handle,
 *    and the exit code reads STILL_ACTIVE (0x103) while the process runs.
 * Under Mono an icon handle is a GDI+ bitmap of libgdiplus (what Icon.FromHandle takes), so the
 * icons are made and freed through libgdiplus.
 * Built by stubs/native.targets into libWin32.so; 001's App.config maps the DLL names to it. */
#include <dlfcn.h>
#include <signal.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>

#define SHGFI_SMALLICON 0x1
#define SHGFI_ICON 0x100
#define FILE_ATTRIBUTE_DIRECTORY 0x10
#define PIXEL_FORMAT_32BPP_ARGB 0x26200A

typedef struct {
    void *hIcon;
    void *iIcon;
    unsigned int dwAttributes;
    char szDisplayName[260];
    char szTypeName[80];
} SHFILEINFO;

typedef int (*CreateBitmapFn)(int, int, int, int, void *, void **);
typedef int (*SetPixelFn)(void *, int, int, unsigned int);
typedef int (*DisposeFn)(void *);

static void *gdiplus(const char *name)
{
    static void *lib;
    if (!lib) lib = dlopen("libgdiplus.so.0", RTLD_LAZY);
    return lib ? dlsym(lib, name) : 0;
}

/* A folder: a yellow body with a tab; a file: a white page with a grey border. */
static void *make_icon(int size, int folder)
{
    CreateBitmapFn create = (CreateBitmapFn)gdiplus("GdipCreateBitmapFromScan0");
    SetPixelFn set = (SetPixelFn)gdiplus("GdipBitmapSetPixel");
    void *bitmap = 0;
    int x, y;
    if (!create || !set || create(size, size, 0, PIXEL_FORMAT_32BPP_ARGB, 0, &bitmap) != 0) return 0;
    for (y = 0; y < size; y++)
        for (x = 0; x < size; x++) {
            unsigned int c = 0;
            if (folder) {
                if (y >= size / 4 && y < size - 1) c = 0xFFE8C15A;
                else if (y >= size / 8 && y < size / 4 && x < size / 2) c = 0xFFD9A93A;
            } else if (x >= size / 8 && x < size - size / 8 && y < size - 1) {
                int edge = x == size / 8 || x == size - size / 8 - 1 || y == 0 || y == size - 2;
                c = edge ? 0xFF808080 : 0xFFFFFFFF;
            }
            set(bitmap, x, y, c);
        }
    return bitmap;
}

void *SHGetFileInfo(const char *pszPath, unsigned int dwFileAttributes, SHFILEINFO *psfi,
                    unsigned int cbFileInfo, unsigned int uFlags)
{
    int folder = (dwFileAttributes & FILE_ATTRIBUTE_DIRECTORY) != 0;
    if (!psfi || cbFileInfo < sizeof(SHFILEINFO)) return 0;
    memset(psfi, 0, sizeof(SHFILEINFO));
    psfi->iIcon = (void *)(long)(folder ? 1 : 0);
    if (uFlags & SHGFI_ICON) {
        psfi->hIcon = make_icon((uFlags & SHGFI_SMALLICON) ? 16 : 32, folder);
        if (!psfi->hIcon) return 0;
    }
    return (void *)1;
}

int DestroyIcon(void *hIcon)
{
    DisposeFn dispose = (DisposeFn)gdiplus("GdipDisposeImage");
    return hIcon && dispose && dispose(hIcon) == 0;
}

typedef struct {
    int fIcon;
    int xHotspot;
    int yHotspot;
    void *hbmMask;
    void *hbmColor;
} ICONINFO;

int GetIconInfo(void *hIcon, ICONINFO *piconinfo)
{
    return 0;
}

void *CreateIconIndirect(ICONINFO *piconinfo)
{
    return 0;
}

int DeleteObject(void *ho)
{
    return 0;
}

void Sleep(int dwMilliseconds)
{
    if (dwMilliseconds > 0) usleep((useconds_t)dwMilliseconds * 1000);
}

int OpenProcess(int dwDesiredAccess, int bInheritHandle, int dwProcessId)
{
    return dwProcessId > 0 && kill(dwProcessId, 0) == 0 ? dwProcessId : 0;
}

/* The handle is the process id. A child of this process is waited for without blocking; a process
 * another part of the runtime already reaped, or that is gone, counts as ended with code 0. */
int GetExitCodeProcess(int hProcess, int *lpExitCode)
{
    int status = 0;
    pid_t done;
    if (hProcess <= 0 || !lpExitCode) return 0;
    done = waitpid(hProcess, &status, WNOHANG);
    if (done == hProcess) *lpExitCode = WIFEXITED(status) ? WEXITSTATUS(status) : 1;
    else if (done == 0 || kill(hProcess, 0) == 0) *lpExitCode = 0x103;
    else *lpExitCode = 0;
    return 1;
}

/* The handle is the process id, which holds nothing to free: closing a valid one succeeds. */
int CloseHandle(int hObject)
{
    return hObject > 0;
}
