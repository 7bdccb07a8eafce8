/* Stands in for the Windows user32.dll functions FindWindowA, FindWindowExA and SendMessageA,
 * and for a running Messenger window ("MsnMsgrUIManager") that takes WM_COPYDATA "now playing"
 * text. Mono loads it for `Declare ... Lib "user32"` when it lies beside the program:
 *     cc -shared -fPIC -o libuser32.so user32.c
 * Handles and message parameters are pointer-sized (intptr_t), so declare them IntPtr.
 * The fake Messenger exists only while the environment variable TALSATO_MSN_LOG names a file;
 * each WM_COPYDATA appends its text (UTF-16LE turned into UTF-8, NUL characters dropped) and a
 * newline to that file. Without the variable no window is found and nothing is written. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define WM_COPYDATA 0x4A
#define MSN_HWND ((intptr_t)1)

typedef struct {
    uintptr_t dwData;
    uint32_t cbData;
    void *lpData;
} COPYDATASTRUCT;

static intptr_t find(const char *cls)
{
    if (getenv("TALSATO_MSN_LOG") == NULL || cls == NULL)
        return 0;
    return strcmp(cls, "MsnMsgrUIManager") == 0 ? MSN_HWND : 0;
}

intptr_t FindWindowA(const char *lpClassName, const char *lpWindowName)
{
    (void)lpWindowName;
    return find(lpClassName);
}

intptr_t FindWindowExA(intptr_t hwndParent, intptr_t hwndChildAfter, const char *lpszClass,
                       const char *lpszWindow)
{
    (void)hwndParent;
    (void)lpszWindow;
    if (hwndChildAfter != 0)
        return 0;
    return find(lpszClass);
}

static void put_utf8(FILE *f, uint32_t c)
{
    if (c < 0x80) {
        fputc((int)c, f);
    } else if (c < 0x800) {
        fputc(0xC0 | (c >> 6), f);
        fputc(0x80 | (c & 0x3F), f);
    } else if (c < 0x10000) {
        fputc(0xE0 | (c >> 12), f);
        fputc(0x80 | ((c >> 6) & 0x3F), f);
        fputc(0x80 | (c & 0x3F), f);
    } else {
        fputc(0xF0 | (c >> 18), f);
        fputc(0x80 | ((c >> 12) & 0x3F), f);
        fputc(0x80 | ((c >> 6) & 0x3F), f);
        fputc(0x80 | (c & 0x3F), f);
    }
}

intptr_t SendMessageA(intptr_t hWnd, uint32_t Msg, intptr_t wParam, intptr_t lParam)
{
    const char *log = getenv("TALSATO_MSN_LOG");
    const COPYDATASTRUCT *cds = (const COPYDATASTRUCT *)lParam;
    const unsigned char *p;
    size_t n, i;
    FILE *f;

    (void)wParam;
    if (log == NULL || hWnd != MSN_HWND || Msg != WM_COPYDATA || cds == NULL)
        return 0;
    f = fopen(log, "a");
    if (f == NULL)
        return 0;
    p = (const unsigned char *)cds->lpData;
    n = cds->cbData / 2;
    for (i = 0; p != NULL && i < n; i++) {
        uint32_t c = p[2 * i] | (p[2 * i + 1] << 8);
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n) {
            uint32_t d = p[2 * i + 2] | (p[2 * i + 3] << 8);
            if (d >= 0xDC00 && d < 0xE000) {
                c = 0x10000 + ((c - 0xD800) << 10) + (d - 0xDC00);
                i++;
            }
        }
        if (c != 0)
            put_utf8(f, c);
    }
    fputc('\n', f);
    fclose(f);
    return 1;
}
