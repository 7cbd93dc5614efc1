/*
 * Stand-in for winmm.dll's MCI command strings (mciSendStringA) and the sound card behind them:
 * neither the Windows multimedia library nor a recording device can be had on this machine.
 * Built by gcc into libwinmm.so and mapped by a <dllmap> entry in CDMS's App.config
 * (winmm.dll -> libwinmm.so).
 *
 * The "waveaudio" device records silence. The commands CDMS sends (frm_new's voice note):
 *   open new type waveaudio alias NAME   opens a recording device under an alias
 *   record NAME                          starts recording
 *   save NAME PATH                       writes a short silent WAV at PATH (backslashes read
 *                                        as '/'; the path may be quoted)
 *   close NAME
 * They return 0. An alias that is not open gives MCIERR_INVALID_DEVICE_NAME, opening an alias
 * twice MCIERR_DUPLICATE_ALIAS, a file that can't be written MCIERR_FILE_NOT_SAVED, and any
 * other command MCIERR_UNRECOGNIZED_COMMAND, as winmm does.
 */
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <stdint.h>
#include <ctype.h>

#if defined(__GNUC__)
#define EXPORT __attribute__((visibility("default")))
#else
#define EXPORT
#endif

#define MCIERR_BASE                 256
#define MCIERR_UNRECOGNIZED_COMMAND (MCIERR_BASE + 5)
#define MCIERR_INVALID_DEVICE_NAME  (MCIERR_BASE + 7)
#define MCIERR_MISSING_PARAMETER    (MCIERR_BASE + 17)
#define MCIERR_FILE_NOT_SAVED       (MCIERR_BASE + 30)
#define MCIERR_DUPLICATE_ALIAS      (MCIERR_BASE + 33)

/* The waveaudio device's default format: 11025 Hz, 8 bits, mono; a save holds one second. */
#define WAV_RATE    11025
#define WAV_SECONDS 1

#define MAX_DEVICES 16
static struct device {
    int open;
    char alias[64];
} devices[MAX_DEVICES];

static void put16(unsigned char *p, unsigned v) { p[0] = v & 0xFF; p[1] = (v >> 8) & 0xFF; }
static void put32(unsigned char *p, unsigned long v)
{
    p[0] = v & 0xFF; p[1] = (v >> 8) & 0xFF; p[2] = (v >> 16) & 0xFF; p[3] = (v >> 24) & 0xFF;
}

/* Next word of s into w (a quoted word keeps its spaces, without the quotes); returns the rest. */
static const char *next_word(const char *s, char *w, size_t size)
{
    size_t n = 0;
    while (*s && isspace((unsigned char)*s))
        s++;
    if (*s == '"') {
        s++;
        while (*s && *s != '"') {
            if (n + 1 < size) w[n++] = *s;
            s++;
        }
        if (*s == '"')
            s++;
    } else {
        while (*s && !isspace((unsigned char)*s)) {
            if (n + 1 < size) w[n++] = *s;
            s++;
        }
    }
    w[n] = '\0';
    return s;
}

static struct device *find(const char *alias)
{
    int i;
    for (i = 0; i < MAX_DEVICES; i++)
        if (devices[i].open && strcasecmp(devices[i].alias, alias) == 0)
            return &devices[i];
    return NULL;
}

/* The rest of a "save" command: a quoted path, or the rest of the line (an unquoted path keeps
 * its spaces). Backslashes read as '/'. */
static void save_path(const char *rest, char *out, size_t size)
{
    size_t n;
    while (*rest && isspace((unsigned char)*rest))
        rest++;
    if (*rest == '"')
        next_word(rest, out, size);
    else
        snprintf(out, size, "%s", rest);
    for (n = strlen(out); n > 0 && isspace((unsigned char)out[n - 1]); n--)
        out[n - 1] = '\0';
    for (n = 0; out[n]; n++)
        if (out[n] == '\\')
            out[n] = '/';
}

static int write_silent_wav(const char *path)
{
    unsigned char h[44], silence[1024];
    unsigned long datasize = (unsigned long)WAV_RATE * WAV_SECONDS, left;
    FILE *f = fopen(path, "wb");
    if (f == NULL)
        return 0;
    memcpy(h, "RIFF", 4);
    put32(h + 4, 36 + datasize);
    memcpy(h + 8, "WAVEfmt ", 8);
    put32(h + 16, 16);
    put16(h + 20, 1);               /* PCM */
    put16(h + 22, 1);               /* mono */
    put32(h + 24, WAV_RATE);
    put32(h + 28, WAV_RATE);        /* bytes per second */
    put16(h + 32, 1);               /* block align */
    put16(h + 34, 8);               /* bits per sample */
    memcpy(h + 36, "data", 4);
    put32(h + 40, datasize);
    fwrite(h, 1, sizeof h, f);
    memset(silence, 0x80, sizeof silence);   /* 8-bit PCM silence */
    for (left = datasize; left > 0; ) {
        unsigned long n = left < sizeof silence ? left : sizeof silence;
        fwrite(silence, 1, n, f);
        left -= n;
    }
    return fclose(f) == 0;
}

/* MCIERROR mciSendStringA(LPCSTR lpstrCommand, LPSTR lpstrReturnString, UINT uReturnLength,
 *                         HWND hwndCallback)
 * CDMS declares the two strings as String, the length and the window as Integer. */
EXPORT unsigned int mciSendStringA(const char *lpstrCommand, char *lpstrReturnString,
                                   unsigned int uReturnLength, intptr_t hwndCallback)
{
    char cmd[32], name[256], word[256], path[4096];
    const char *rest;
    struct device *d;
    int i;
    (void)lpstrReturnString; (void)uReturnLength; (void)hwndCallback;

    if (lpstrCommand == NULL)
        return MCIERR_UNRECOGNIZED_COMMAND;
    rest = next_word(lpstrCommand, cmd, sizeof cmd);
    rest = next_word(rest, name, sizeof name);

    if (strcasecmp(cmd, "open") == 0) {
        /* open new type waveaudio alias NAME */
        char alias[sizeof devices[0].alias] = "";
        for (rest = next_word(rest, word, sizeof word); word[0];
             rest = next_word(rest, word, sizeof word)) {
            if (strcasecmp(word, "alias") == 0) {
                rest = next_word(rest, word, sizeof word);
                snprintf(alias, sizeof alias, "%.*s", (int)sizeof alias - 1, word);
            }
        }
        if (alias[0] == '\0')
            return MCIERR_MISSING_PARAMETER;
        if (find(alias) != NULL)
            return MCIERR_DUPLICATE_ALIAS;
        for (i = 0; i < MAX_DEVICES; i++) {
            if (!devices[i].open) {
                devices[i].open = 1;
                snprintf(devices[i].alias, sizeof devices[i].alias, "%s", alias);
                return 0;
            }
        }
        return MCIERR_BASE + 8;      /* MCIERR_OUT_OF_MEMORY */
    }

    if (strcasecmp(cmd, "record") != 0 && strcasecmp(cmd, "save") != 0 &&
        strcasecmp(cmd, "close") != 0)
        return MCIERR_UNRECOGNIZED_COMMAND;
    d = find(name);
    if (d == NULL)
        return MCIERR_INVALID_DEVICE_NAME;
    if (strcasecmp(cmd, "save") == 0) {
        save_path(rest, path, sizeof path);
        if (path[0] == '\0')
            return MCIERR_MISSING_PARAMETER;
        if (!write_silent_wav(path))
            return MCIERR_FILE_NOT_SAVED;
    } else if (strcasecmp(cmd, "close") == 0) {
        memset(d, 0, sizeof *d);
    }
    return 0;
}
