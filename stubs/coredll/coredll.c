/*
 * STAND-IN for the Windows CE system libraries that the program declares: coredll.dll (also
 * spelled Coredll, Coredll.dll), aygshell.dll and htmlview.dll. Mono reaches it through the
 * <dllmap> entries of each executable's .config.
 *
 * - Registry: real. Keys and values live in a plain text file, $COREDLL_REGISTRY or
 *   ~/.mobilefootball-registry, one line a key ("K root path") or a value
 *   ("V root path name type hexdata"), tab-separated.
 * - SystemParametersInfo: a Pocket PC's platform name and a device name.
 * - Window calls: plain stand-ins that return what lets the code go on.
 * - HTML view: the text added to the view is kept, and at the end of the document it is written
 *   to standard output.
 * - CreateProcess: writes the command it was asked to start to standard output and fails.
 * Strings arrive as UTF-8; root keys and handles are 32-bit integers.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <stdint.h>

#define ERROR_SUCCESS 0
#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INVALID_HANDLE 6
#define ERROR_MORE_DATA 234
#define MAX_LINES 4096
#define MAX_HANDLES 256

/* ------------------------------------------------------------------ registry file */
static char *lines[MAX_LINES];
static int nlines;

static const char *regfile(void)
{
    static char path[1024];
    const char *env = getenv("COREDLL_REGISTRY");
    if (env && *env) return env;
    snprintf(path, sizeof path, "%s/.mobilefootball-registry", getenv("HOME") ? getenv("HOME") : ".");
    return path;
}

static void load(void)
{
    char buf[8192];
    FILE *f;
    while (nlines > 0) free(lines[--nlines]);
    if (!(f = fopen(regfile(), "r"))) return;
    while (nlines < MAX_LINES && fgets(buf, sizeof buf, f)) {
        buf[strcspn(buf, "\r\n")] = 0;
        if (*buf) lines[nlines++] = strdup(buf);
    }
    fclose(f);
}

static void save(void)
{
    FILE *f = fopen(regfile(), "w");
    int i;
    if (!f) return;
    for (i = 0; i < nlines; i++) fprintf(f, "%s\n", lines[i]);
    fclose(f);
}

/* The line index of key (root, path), or of its value name when name is not NULL; -1 if none. */
static int find(unsigned root, const char *path, const char *name)
{
    char head[2048];
    int i, n;
    if (name) n = snprintf(head, sizeof head, "V\t%u\t%s\t%s\t", root, path, name);
    else n = snprintf(head, sizeof head, "K\t%u\t%s", root, path);
    for (i = 0; i < nlines; i++)
        if (strncasecmp(lines[i], head, n) == 0 && (name || lines[i][n] == 0)) return i;
    return -1;
}

static void put(int at, const char *text)
{
    if (at >= 0) { free(lines[at]); lines[at] = strdup(text); }
    else if (nlines < MAX_LINES) lines[nlines++] = strdup(text);
}

/* ------------------------------------------------------------------ handles */
static struct { unsigned root; char path[1024]; } handles[MAX_HANDLES];

static int handle_open(unsigned root, const char *path)
{
    int i;
    for (i = 1; i < MAX_HANDLES; i++)
        if (!handles[i].root) {
            handles[i].root = root;
            snprintf(handles[i].path, sizeof handles[i].path, "%s", path ? path : "");
            return 0x100 + i;
        }
    return 0;
}

static int handle_get(int h)
{
    int i = h - 0x100;
    return (i > 0 && i < MAX_HANDLES && handles[i].root) ? i : 0;
}

int RegCreateKeyEx(int hKey, const char *subKey, int reserved, const char *cls, int options, int sam,
                   int secAttr, int *phkResult, int disposition)
{
    char text[2048];
    load();
    if (find((unsigned)hKey, subKey, NULL) < 0) {
        snprintf(text, sizeof text, "K\t%u\t%s", (unsigned)hKey, subKey);
        put(-1, text);
        save();
    }
    *phkResult = handle_open((unsigned)hKey, subKey);
    return *phkResult ? ERROR_SUCCESS : ERROR_INVALID_HANDLE;
}

int RegOpenKeyEx(int hKey, const char *subKey, int options, int sam, int *phkResult)
{
    load();
    if (find((unsigned)hKey, subKey, NULL) < 0) return ERROR_FILE_NOT_FOUND;
    *phkResult = handle_open((unsigned)hKey, subKey);
    return *phkResult ? ERROR_SUCCESS : ERROR_INVALID_HANDLE;
}

int RegCloseKey(int hKey)
{
    int i = handle_get(hKey);
    if (!i) return ERROR_INVALID_HANDLE;
    handles[i].root = 0;
    return ERROR_SUCCESS;
}

/* A call with no buffer reports the size in *cbData; the next call fills the buffer. */
int RegQueryValueEx(int hKey, const char *name, int reserved, int *type, unsigned char *data, int *cbData)
{
    int i = handle_get(hKey), at, n = 0, t = 0;
    const char *p;
    if (!i) return ERROR_INVALID_HANDLE;
    load();
    if ((at = find(handles[i].root, handles[i].path, name)) < 0) return ERROR_FILE_NOT_FOUND;
    p = lines[at];
    for (i = 0; i < 4; i++) p = strchr(p, '\t') + 1;
    t = atoi(p);
    p = strchr(p, '\t') + 1;
    if (type) *type = t;
    if (data) {
        for (; p[0] && p[1] && n < *cbData; p += 2) sscanf(p, "%2hhx", &data[n++]);
        if (p[0]) { *cbData = (int)(n + strlen(p) / 2); return ERROR_MORE_DATA; }
    } else n = (int)strlen(p) / 2;
    *cbData = n;
    return ERROR_SUCCESS;
}

int RegSetValueExW(int hKey, const char *name, int reserved, int type, const unsigned char *data, int cbData)
{
    int h = handle_get(hKey), n, i;
    char *text;
    if (!h) return ERROR_INVALID_HANDLE;
    load();
    text = malloc(2200 + 2 * (size_t)cbData);
    n = sprintf(text, "V\t%u\t%s\t%s\t%d\t", handles[h].root, handles[h].path, name, type);
    for (i = 0; i < cbData; i++) n += sprintf(text + n, "%02x", data[i]);
    put(find(handles[h].root, handles[h].path, name), text);
    free(text);
    save();
    return ERROR_SUCCESS;
}

int RegDeleteValue(int hKey, const char *name)
{
    int i = handle_get(hKey), at;
    if (!i) return ERROR_INVALID_HANDLE;
    load();
    if ((at = find(handles[i].root, handles[i].path, name)) < 0) return ERROR_FILE_NOT_FOUND;
    free(lines[at]);
    lines[at] = lines[--nlines];
    save();
    return ERROR_SUCCESS;
}

/* ------------------------------------------------------------------ device */
#define SPI_GETPLATFORMTYPE 0x101
#define SPI_GETOEMINFO 0x102

int SystemParametersInfo(int action, int size, void *buffer, int winIni)
{
    const char *text = action == SPI_GETPLATFORMTYPE ? "PocketPC" : "Device stand-in";
    int i;
    if (!buffer || size <= 0) return 0;
    if (action == SPI_GETPLATFORMTYPE) {
        snprintf(buffer, (size_t)size, "%s", text);
        return 1;
    }
    if (action != SPI_GETOEMINFO) return 0;
    memset(buffer, 0, (size_t)size);
    for (i = 0; text[i] && 2 * i + 1 < size; i++) ((unsigned char *)buffer)[2 * i] = (unsigned char)text[i];
    return 1;
}

/* ------------------------------------------------------------------ windows */
intptr_t SetCapture(intptr_t hwnd) { return 1; }
intptr_t GetCapture(void) { return 1; }
intptr_t FindWindow(const char *cls, const char *title) { return 1; }
int SetForegroundWindow(intptr_t hwnd) { return 1; }
int SetWindowPos(intptr_t hwnd, intptr_t after, int x, int y, int cx, int cy, int flags) { return 1; }
int SHFullscreen(intptr_t hwnd, int state) { return 1; }
int SendMessage(intptr_t hwnd, int msg, intptr_t wParam, intptr_t lParam) { return 0; }
int GetWindow(int hwnd, int cmd) { return 1; }
int SetFocus(int hwnd) { return 1; }
int PostMessageW(int hwnd, int msg, int wParam, int lParam) { return 1; }
int LoadLibraryW(const char *name) { return 1; }
int InitHTMLControl(int hinst) { return 1; }
int CreateWindowExW(int exStyle, const char *cls, const char *title, int style, int x, int y, int w, int h,
                    intptr_t parent, int menu, int hinst, const char *param) { return 0x200; }

/* ------------------------------------------------------------------ HTML view */
#define WM_SETTEXT 0x000C
#define DTM_ADDTEXTW (1024 + 102)
#define DTM_ENDOFSOURCE (1024 + 104)

static char *document;

int SendMessageW(int hwnd, int msg, int wParam, intptr_t lParam)
{
    const char *text = (const char *)lParam;
    size_t n = document ? strlen(document) : 0;
    if (msg == WM_SETTEXT && text && !*text) {
        free(document);
        document = NULL;
    } else if (msg == DTM_ADDTEXTW && text) {
        document = realloc(document, n + strlen(text) + 1);
        strcpy(document + n, text);
    } else if (msg == DTM_ENDOFSOURCE) {
        printf("%s\n", document ? document : "");
        fflush(stdout);
    }
    return 0;
}

/* ------------------------------------------------------------------ processes */
int CreateProcess(const char *exe, const char *params, void *pa, void *ta, int inherit, int flags,
                  void *env, void *dir, void *si, void *pi)
{
    printf("CreateProcess: %s %s\n", exe ? exe : "", params ? params : "");
    fflush(stdout);
    return 0;
}
