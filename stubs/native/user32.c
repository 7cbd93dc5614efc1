/*
 * Stand-in for user32.dll's message calls to a capture window: the Windows window manager and
 * the capture device behind the window can't be had on this machine. Built by gcc into
 * libuser32.so and mapped by <dllmap> entries in CDMS's App.config (user32.dll -> libuser32.so);
 * the map is CDMS's own, so Windows Forms itself is not affected.
 *
 * SendMessageA answers the capture messages (WM_CAP_*) that Form1 sends to the handle from
 * capCreateCaptureWindowA (avicap32.c): connecting to driver 0 (the one driver the avicap32
 * stand-in reports) succeeds, and while connected the preview, scale, rate and grab messages
 * succeed and do nothing. WM_CAP_FILE_SAVEDIBA saves a "frame": a small blank bitmap written to
 * the path in lParam (backslashes read as '/'). Any other message returns 0. DestroyWindow drops
 * the connection.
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
#define WM_CAP_DRIVER_CONNECT           (WM_CAP_START + 10)
#define WM_CAP_DRIVER_DISCONNECT        (WM_CAP_START + 11)
#define WM_CAP_FILE_SAVEDIBA            (WM_CAP_START + 25)
#define WM_CAP_SET_PREVIEW              (WM_CAP_START + 50)
#define WM_CAP_SET_PREVIEWRATE          (WM_CAP_START + 52)
#define WM_CAP_SET_SCALE                (WM_CAP_START + 53)
#define WM_CAP_GRAB_FRAME               (WM_CAP_START + 60)

/* The stand-in device's frame: a small blank 24-bit bitmap. */
#define FRAME_WIDTH  160
#define FRAME_HEIGHT 120
#define FRAME_GREY   0xC0

/* One capture device, so one connection. */
static int connected = 0;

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

/* LRESULT SendMessageA(HWND hWnd, UINT Msg, WPARAM wParam, LPARAM lParam)
 * A VB declaration may pass hWnd and wParam as Integer (32 bits) or IntPtr/Long: only their low
 * 32 bits are read. lParam is read as a pointer only for the messages that carry one. */
EXPORT intptr_t SendMessageA(intptr_t hWnd, unsigned int Msg, intptr_t wParam, intptr_t lParam)
{
    if ((uint32_t)hWnd == 0)
        return 0;
    switch (Msg) {
    case WM_CAP_DRIVER_CONNECT:
        if ((int)(uint32_t)wParam != 0)
            return 0;                /* only driver 0 exists */
        connected = 1;
        return 1;
    case WM_CAP_DRIVER_DISCONNECT:
        connected = 0;
        return 1;
    case WM_CAP_FILE_SAVEDIBA:
        return connected && save_frame((const char *)lParam);
    case WM_CAP_SET_PREVIEW:
    case WM_CAP_SET_PREVIEWRATE:
    case WM_CAP_SET_SCALE:
    case WM_CAP_GRAB_FRAME:
        return connected;            /* as avicap32: no driver, no answer */
    }
    return 0;
}

EXPORT int DestroyWindow(intptr_t hWnd)
{
    if ((uint32_t)hWnd == 0)
        return 0;
    connected = 0;                   /* destroying the capture window drops its driver */
    return 1;
}
