/*
 * Stand-in for the Windows user32.dll and gdi32.dll entry points that AirClient's forms P/Invoke
 * (SetWindowLong, GetWindowLong, SetLayeredWindowAttributes, FlashWindowEx, GetDC, BitBlt).
 * Under Mono on Linux the windows are X11 windows that these calls cannot reach, so each call
 * returns failure (0 / NULL / FALSE) and the form's own code goes on. AirClient.exe.config maps
 * user32 and gdi32 to this library (libuser32stub.so beside the exe).
 * Built by AirClient.vbproj when missing or older than this file: gcc -shared -fPIC -O2 -o bin/libuser32stub.so user32.c
 */
#include <stdint.h>

typedef void *HANDLE;

/* Window styles: nothing is read or written; 0 is the failure value. */
int32_t GetWindowLong(HANDLE hWnd, int32_t nIndex) { return 0; }
int32_t SetWindowLong(HANDLE hWnd, int32_t nIndex, int32_t dwNewLong) { return 0; }
int32_t SetLayeredWindowAttributes(HANDLE hWnd, uint32_t crKey, int32_t bAlpha, int32_t dwFlags) { return 0; }

/* The taskbar button cannot flash: FALSE. */
int32_t FlashWindowEx(void *pfwi) { return 0; }

/* No device context of a window can be had: NULL, and BitBlt copies nothing. */
HANDLE GetDC(HANDLE hWnd) { return 0; }
int32_t BitBlt(HANDLE hdc, int32_t x, int32_t y, int32_t cx, int32_t cy, HANDLE hdcSrc, int32_t x1, int32_t y1, uint32_t rop) { return 0; }
