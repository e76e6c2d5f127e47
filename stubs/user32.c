/* Stand-in for Windows' user32.dll, built to libuser32.so for Mono's DllImport("user32.dll").
   It knows no windows, so each function answers as Windows does for a handle that names no
   window. Only the functions that Form1 calls are here, with the types that Form1 declares. */
#include <stdint.h>

typedef int32_t BOOL;

void *SetParent(void *child, void *new_parent) { return 0; }

int32_t SetWindowLong(void *window, int32_t index, int32_t new_long) { return 0; }

BOOL MoveWindow(void *window, int32_t x, int32_t y, int32_t w, int32_t h, BOOL repaint) { return 0; }

/* The rect is left as it is. */
BOOL GetWindowRect(void *window, void *rect) { return 0; }

BOOL SetForegroundWindow(void *window) { return 0; }

void *GetForegroundWindow(void) { return 0; }
