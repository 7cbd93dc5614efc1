/*
 * Stand-in for user32.dll's message calls to a capture window: the Windows window manager and
 * the capture device behind the window can't be had on this machine. Built by gcc into
 * libuser32.so and mapped by <dllmap> entries in CDMS's App.config (user32.dll -> libuser32.so);
 * the map is CDMS's own, so Windows Forms itself is not affected.
 *
 * SendMessageA answers the avicap32 capture messages (WM_CAP_*) that a capture form sends to
 * the handle from capCreateCaptureWindowA (avicap32.c): connecting to driver 0 (the one driver
 * the avicap32 stand-in reports) succeeds, and while connected the preview, scale, rate, grab,
 * copy and dialog messages succeed and do nothing. WM_CAP_FILE_SAVEDIBA saves a "frame": a small
 * blank bitmap written to the path in lParam (backslashes read as '/'). Any other message
 * returns 0. SetWindowPos, DestroyWindow and the other window calls a capture form makes succeed
 * and do nothing.
 */
#include <stdio.h>
#include <string.h>
#include <stdint.h>

#if defined(__GNUC__)
#define EXPORT __attribute__((visibility("default")))
#else
#define EXPORT
#endif

#define WM_USER 0x0400
#define WM_CAP_START WM_USER
#define WM_CAP_SET_CALLBACK_ERRORA      (WM_CAP_START + 2)
#define WM_CAP_SET_CALLBACK_STATUSA     (WM_CAP_START + 3)
#define WM_CAP_SET_CALLBACK_YIELD       (WM_CAP_START + 4)
#define WM_CAP_SET_CALLBACK_FRAME       (WM_CAP_START + 5)
#define WM_CAP_SET_CALLBACK_VIDEOSTREAM (WM_CAP_START + 6)
#define WM_CAP_SET_CALLBACK_WAVESTREAM  (WM_CAP_START + 7)
#define WM_CAP_GET_USER_DATA            (WM_CAP_START + 8)
#define WM_CAP_SET_USER_DATA            (WM_CAP_START + 9)
#define WM_CAP_DRIVER_CONNECT           (WM_CAP_START + 10)
#define WM_CAP_DRIVER_DISCONNECT        (WM_CAP_START + 11)
#define WM_CAP_DRIVER_GET_NAMEA         (WM_CAP_START + 12)
#define WM_CAP_DRIVER_GET_VERSIONA      (WM_CAP_START + 13)
#define WM_CAP_DRIVER_GET_CAPS          (WM_CAP_START + 14)
#define WM_CAP_FILE_SET_CAPTURE_FILEA   (WM_CAP_START + 20)
#define WM_CAP_FILE_GET_CAPTURE_FILEA   (WM_CAP_START + 21)
#define WM_CAP_FILE_SAVEASA             (WM_CAP_START + 23)
#define WM_CAP_FILE_SAVEDIBA            (WM_CAP_START + 25)
#define WM_CAP_EDIT_COPY                (WM_CAP_START + 30)
#define WM_CAP_DLG_VIDEOFORMAT          (WM_CAP_START + 41)
#define WM_CAP_DLG_VIDEOSOURCE          (WM_CAP_START + 42)
#define WM_CAP_DLG_VIDEODISPLAY         (WM_CAP_START + 43)
#define WM_CAP_GET_VIDEOFORMAT          (WM_CAP_START + 44)
#define WM_CAP_SET_VIDEOFORMAT          (WM_CAP_START + 45)
#define WM_CAP_DLG_VIDEOCOMPRESSION     (WM_CAP_START + 46)
#define WM_CAP_SET_PREVIEW              (WM_CAP_START + 50)
#define WM_CAP_SET_OVERLAY              (WM_CAP_START + 51)
#define WM_CAP_SET_PREVIEWRATE          (WM_CAP_START + 52)
#define WM_CAP_SET_SCALE                (WM_CAP_START + 53)
#define WM_CAP_GET_STATUS               (WM_CAP_START + 54)
#define WM_CAP_SET_SCROLL               (WM_CAP_START + 55)
#define WM_CAP_GRAB_FRAME               (WM_CAP_START + 60)
#define WM_CAP_GRAB_FRAME_NOSTOP        (WM_CAP_START + 61)
#define WM_CAP_SEQUENCE                 (WM_CAP_START + 62)
#define WM_CAP_SEQUENCE_NOFILE          (WM_CAP_START + 63)
#define WM_CAP_STOP                     (WM_CAP_START + 68)
#define WM_CAP_ABORT                    (WM_CAP_START + 69)
#define WM_CAP_END                      (WM_CAP_START + 99)

/* The stand-in device's frame: a small blank 24-bit bitmap. */
#define FRAME_WIDTH  160
#define FRAME_HEIGHT 120
#define FRAME_GREY   0xC0

#define STANDIN_DRIVER_NAME    "Stand-in Video Capture Driver"
#define STANDIN_DRIVER_VERSION "Version: 1.0.0.0"

/* One capture device, so one connection. */
static int connected = 0;
static intptr_t user_data = 0;

static void put16(unsigned char *p, unsigned v) { p[0] = v & 0xFF; p[1] = (v >> 8) & 0xFF; }
static void put32(unsigned char *p, unsigned long v)
{
    p[0] = v & 0xFF; p[1] = (v >> 8) & 0xFF; p[2] = (v >> 16) & 0xFF; p[3] = (v >> 24) & 0xFF;
}

/* Windows path to a path here: backslashes read as '/', surrounding quotes and spaces dropped. */
static void unix_path(char *out, size_t size, const char *in)
{
    size_t n = 0;
    while (*in == ' ' || *in == '"')
        in++;
    for (; *in && n + 1 < size; in++)
        out[n++] = (*in == '\\') ? '/' : *in;
    while (n > 0 && (out[n - 1] == ' ' || out[n - 1] == '"'))
        n--;
    out[n] = '\0';
}

/* The BITMAPINFOHEADER of a frame (40 bytes). */
static void frame_info_header(unsigned char *h)
{
    unsigned long row = ((FRAME_WIDTH * 3 + 3) / 4) * 4;
    memset(h, 0, 40);
    put32(h + 0, 40);
    put32(h + 4, FRAME_WIDTH);
    put32(h + 8, FRAME_HEIGHT);
    put16(h + 12, 1);               /* planes */
    put16(h + 14, 24);              /* bits per pixel */
    put32(h + 16, 0);               /* BI_RGB */
    put32(h + 20, row * FRAME_HEIGHT);
    put32(h + 24, 2835);            /* 72 dpi */
    put32(h + 28, 2835);
}

static int save_frame(const char *windows_path)
{
    char path[4096];
    unsigned char header[54], row[FRAME_WIDTH * 3 + 4];
    unsigned long rowsize = ((FRAME_WIDTH * 3 + 3) / 4) * 4;
    unsigned long datasize = rowsize * FRAME_HEIGHT;
    FILE *f;
    int y;

    if (windows_path == NULL)
        return 0;
    unix_path(path, sizeof path, windows_path);
    if (path[0] == '\0')
        return 0;
    f = fopen(path, "wb");
    if (f == NULL)
        return 0;

    memset(header, 0, sizeof header);
    header[0] = 'B'; header[1] = 'M';
    put32(header + 2, 54 + datasize);
    put32(header + 10, 54);
    frame_info_header(header + 14);
    memset(row, 0, sizeof row);
    memset(row, FRAME_GREY, FRAME_WIDTH * 3);

    fwrite(header, 1, sizeof header, f);
    for (y = 0; y < FRAME_HEIGHT; y++)
        fwrite(row, 1, rowsize, f);
    return fclose(f) == 0;
}

static void copy_out(char *dst, int cb, const char *src)
{
    if (dst == NULL || cb <= 0)
        return;
    snprintf(dst, (size_t)cb, "%s", src);
}

/* LRESULT SendMessageA(HWND hWnd, UINT Msg, WPARAM wParam, LPARAM lParam)
 * A VB declaration may pass hWnd and wParam as Integer (32 bits) or IntPtr/Long: only their low
 * 32 bits are read. lParam is read as a pointer only for the messages that carry one. */
EXPORT intptr_t SendMessageA(intptr_t hWnd, unsigned int Msg, intptr_t wParam, intptr_t lParam)
{
    uint32_t hwnd = (uint32_t)hWnd;
    int wp = (int)(uint32_t)wParam;

    if (hwnd == 0 || Msg < WM_CAP_START || Msg > WM_CAP_END)
        return 0;

    switch (Msg) {
    case WM_CAP_DRIVER_CONNECT:
        if (wp != 0)
            return 0;                /* only driver 0 exists */
        connected = 1;
        return 1;
    case WM_CAP_DRIVER_DISCONNECT:
        connected = 0;
        return 1;
    case WM_CAP_GET_USER_DATA:
        return user_data;
    case WM_CAP_SET_USER_DATA:
        user_data = lParam;
        return 1;
    case WM_CAP_SET_CALLBACK_ERRORA:
    case WM_CAP_SET_CALLBACK_STATUSA:
    case WM_CAP_SET_CALLBACK_YIELD:
    case WM_CAP_SET_CALLBACK_FRAME:
    case WM_CAP_SET_CALLBACK_VIDEOSTREAM:
    case WM_CAP_SET_CALLBACK_WAVESTREAM:
        return 1;                    /* callbacks are accepted and never called */
    }

    if (!connected)
        return 0;                    /* as avicap32: no driver, no answer */

    switch (Msg) {
    case WM_CAP_DRIVER_GET_NAMEA:
        copy_out((char *)lParam, wp, STANDIN_DRIVER_NAME);
        return lParam != 0;
    case WM_CAP_DRIVER_GET_VERSIONA:
        copy_out((char *)lParam, wp, STANDIN_DRIVER_VERSION);
        return lParam != 0;
    case WM_CAP_DRIVER_GET_CAPS:
    case WM_CAP_GET_STATUS:
        if (lParam != 0 && wp > 0)
            memset((void *)lParam, 0, (size_t)wp);
        if (Msg == WM_CAP_GET_STATUS && lParam != 0 && wp >= 8) {
            put32((unsigned char *)lParam, FRAME_WIDTH);     /* uiImageWidth */
            put32((unsigned char *)lParam + 4, FRAME_HEIGHT); /* uiImageHeight */
        }
        return lParam != 0;
    case WM_CAP_GET_VIDEOFORMAT:
        if (lParam != 0 && wp >= 40)
            frame_info_header((unsigned char *)lParam);
        return 40;                   /* size of the format */
    case WM_CAP_FILE_SAVEDIBA:
        return save_frame((const char *)lParam);
    case WM_CAP_FILE_GET_CAPTURE_FILEA:
        copy_out((char *)lParam, wp, "");
        return lParam != 0;
    case WM_CAP_FILE_SET_CAPTURE_FILEA:
    case WM_CAP_FILE_SAVEASA:
    case WM_CAP_EDIT_COPY:           /* no clipboard here: accepted, nothing copied */
    case WM_CAP_DLG_VIDEOFORMAT:
    case WM_CAP_DLG_VIDEOSOURCE:
    case WM_CAP_DLG_VIDEODISPLAY:
    case WM_CAP_DLG_VIDEOCOMPRESSION:
    case WM_CAP_SET_VIDEOFORMAT:
    case WM_CAP_SET_PREVIEW:
    case WM_CAP_SET_OVERLAY:
    case WM_CAP_SET_PREVIEWRATE:
    case WM_CAP_SET_SCALE:
    case WM_CAP_SET_SCROLL:
    case WM_CAP_GRAB_FRAME:
    case WM_CAP_GRAB_FRAME_NOSTOP:
    case WM_CAP_SEQUENCE:
    case WM_CAP_SEQUENCE_NOFILE:
    case WM_CAP_STOP:
    case WM_CAP_ABORT:
        return 1;
    }
    return 0;
}

/* The same entry under the name without the ANSI suffix, for a declaration without Alias. */
EXPORT intptr_t SendMessage(intptr_t hWnd, unsigned int Msg, intptr_t wParam, intptr_t lParam)
{
    return SendMessageA(hWnd, Msg, wParam, lParam);
}

/* Window calls a capture form makes around the capture window: accepted, nothing to do. */
EXPORT int SetWindowPos(intptr_t hWnd, intptr_t hWndInsertAfter, int X, int Y, int cx, int cy,
                        unsigned int uFlags)
{
    (void)hWndInsertAfter; (void)X; (void)Y; (void)cx; (void)cy; (void)uFlags;
    return (uint32_t)hWnd != 0;
}

EXPORT int MoveWindow(intptr_t hWnd, int X, int Y, int nWidth, int nHeight, int bRepaint)
{
    (void)X; (void)Y; (void)nWidth; (void)nHeight; (void)bRepaint;
    return (uint32_t)hWnd != 0;
}

EXPORT int ShowWindow(intptr_t hWnd, int nCmdShow)
{
    (void)nCmdShow;
    return (uint32_t)hWnd != 0;
}

EXPORT int IsWindow(intptr_t hWnd)
{
    return (uint32_t)hWnd != 0;
}

EXPORT int DestroyWindow(intptr_t hWnd)
{
    if ((uint32_t)hWnd == 0)
        return 0;
    connected = 0;                   /* destroying the capture window drops its driver */
    return 1;
}
