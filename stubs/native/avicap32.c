/*
 * Stand-in for avicap32.dll, the Windows video-capture library, and for the capture device
 * behind it: neither can be had on this machine. Built by gcc into libavicap32.so and mapped
 * by a <dllmap> entry in CDMS's App.config (avicap32.dll -> libavicap32.so).
 *
 * capGetDriverDescriptionA reports exactly one capture driver, at index 0 (the stand-in), and
 * fails for every other index, so frm_login finds one device. capCreateCaptureWindowA hands out
 * a non-zero window handle; the capture messages sent to that handle (SendMessageA) are
 * answered by the user32 stand-in (user32.c).
 */
#include <stdio.h>
#include <string.h>
#include <stdint.h>

#define STANDIN_DRIVER_NAME    "Stand-in Video Capture Driver"
#define STANDIN_DRIVER_VERSION "Version: 1.0.0.0"

#if defined(__GNUC__)
#define EXPORT __attribute__((visibility("default")))
#else
#define EXPORT
#endif

/* Copies src into a caller buffer of cb bytes (ANSI, NUL-terminated), as Windows does. */
static void copy_out(char *dst, int cb, const char *src)
{
    if (dst == NULL || cb <= 0)
        return;
    snprintf(dst, (size_t)cb, "%s", src);
}

/* BOOL capGetDriverDescriptionA(UINT wDriverIndex, LPSTR lpszName, int cbName,
 *                               LPSTR lpszVer, int cbVer)
 * CDMS declares wDriver as Int16, the buffers as String and the lengths as Integer. */
EXPORT int capGetDriverDescriptionA(unsigned short wDriverIndex, char *lpszName, int cbName,
                                    char *lpszVer, int cbVer)
{
    if (wDriverIndex != 0)
        return 0;
    copy_out(lpszName, cbName, STANDIN_DRIVER_NAME);
    copy_out(lpszVer, cbVer, STANDIN_DRIVER_VERSION);
    return 1;
}

/* Capture windows are plain numbers here: small, non-zero, and within 32 bits, so a VB
 * declaration that takes the handle as Integer gets the same value as one that takes IntPtr. */
#define FIRST_CAPTURE_HANDLE 0x5C000
static unsigned int next_handle = FIRST_CAPTURE_HANDLE;

/* HWND capCreateCaptureWindowA(LPCSTR lpszWindowName, DWORD dwStyle, int x, int y,
 *                              int nWidth, int nHeight, HWND hWndParent, int nID) */
EXPORT intptr_t capCreateCaptureWindowA(const char *lpszWindowName, unsigned int dwStyle,
                                        int x, int y, int nWidth, int nHeight,
                                        intptr_t hWndParent, int nID)
{
    (void)lpszWindowName; (void)dwStyle; (void)x; (void)y;
    (void)nWidth; (void)nHeight; (void)hWndParent; (void)nID;
    next_handle += 0x10;
    return (intptr_t)next_handle;
}
