/*
 * Stand-in for two calls of Windows' User32.dll and a running MSN Messenger window, built as
 * libUser32.so beside the program (Mono finds it under that name). FindWindowExA finds only the
 * Messenger window class; SendMessageA with WM_COPYDATA prints the UTF-16 text it is sent as one
 * UTF-8 line on standard output. Nothing else.
 */
#include <stdint.h>
#include <stdio.h>
#include <string.h>

#define WM_COPYDATA 74

typedef struct {
    void *dwData;
    int32_t cbData;
    void *lpData;
} COPYDATASTRUCT;

void *FindWindowExA(void *parent, void *childAfter, const char *className, const char *windowName)
{
    return className != NULL && strcmp(className, "MsnMsgrUIManager") == 0 ? (void *)1 : NULL;
}

intptr_t SendMessageA(void *window, uint32_t message, void *wParam, void *lParam)
{
    const COPYDATASTRUCT *data = lParam;
    if (message != WM_COPYDATA || data == NULL || data->lpData == NULL)
        return 0;
    const uint16_t *text = data->lpData;
    for (int i = 0; i < data->cbData / 2 && text[i] != 0; i++) {
        uint32_t c = text[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < data->cbData / 2)
            c = 0x10000 + ((c - 0xD800) << 10) + (text[++i] - 0xDC00);
        if (c < 0x80)
            putchar(c);
        else if (c < 0x800)
            printf("%c%c", 0xC0 | c >> 6, 0x80 | (c & 0x3F));
        else if (c < 0x10000)
            printf("%c%c%c", 0xE0 | c >> 12, 0x80 | (c >> 6 & 0x3F), 0x80 | (c & 0x3F));
        else
            printf("%c%c%c%c", 0xF0 | c >> 18, 0x80 | (c >> 12 & 0x3F), 0x80 | (c >> 6 & 0x3F), 0x80 | (c & 0x3F));
    }
    putchar('\n');
    fflush(stdout);
    return 1;
}
