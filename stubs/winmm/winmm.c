/* Stand-in for Windows' winmm.dll, the MCI device, where Windows is not: the build compiles it
 * to libwinmm.so beside the program and the tests. It exports mciSendStringA and answers the
 * command strings that MainForm sends to its one device. It reads the size and length of AVI
 * clips from their headers, keeps the position with the clock and shows no picture: each command
 * is written to standard error with its return code and reply. */
#define _GNU_SOURCE
#include <stdio.h>
#include <string.h>
#include <time.h>

enum { STOPPED, PLAYING, PAUSED };
static const char *modes[] = { "stopped", "playing", "paused" };
static char alias[64];
static int is_open, state;
static long width, height, length, volume = 1000, base, window[4];
static double started;

static double now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

/* the position runs on while playing and stays at the length once the clip has ended */
static long position(void)
{
    long p = base + (state == PLAYING ? (long)(now_ms() - started) : 0);
    return p < length ? p : length;
}

static long le32(const unsigned char *p)
{
    return p[0] | p[1] << 8 | p[2] << 16 | (long)p[3] << 24;
}

/* the main AVI header: microseconds a frame, frames, width and height */
static int read_avi(const char *path)
{
    unsigned char h[4096], *p;
    size_t n;
    FILE *f = fopen(path, "rb");
    if (!f)
        return 0;
    n = fread(h, 1, sizeof h, f);
    fclose(f);
    if (n < 12 || memcmp(h, "RIFF", 4) || memcmp(h + 8, "AVI ", 4))
        return 0;
    p = memmem(h, n, "avih", 4);
    if (!p || p + 48 > h + n)
        return 0;
    length = le32(p + 8) * le32(p + 24) / 1000;
    width = le32(p + 40);
    height = le32(p + 44);
    return 1;
}

int mciSendStringA(const char *command, char *reply, unsigned reply_length, void *callback)
{
    char cmd[1024], verb[32] = "", device[64] = "", rest[512] = "", path[512], out[128] = "";
    long n, x[4];
    int rc = 0;
    size_t end;

    snprintf(cmd, sizeof cmd, "%s", command);
    for (end = strlen(cmd); end > 0 && cmd[end - 1] == ' '; end--)
        cmd[end - 1] = 0;
    sscanf(cmd, "%31s %63s %511[^\n]", verb, device, rest);

    if (!strcmp(verb, "open")) {
        if (sscanf(cmd, "open \"%511[^\"]\" type %*s alias %63s", path, device) != 2)
            rc = 274; /* MCIERR_MISSING_PARAMETER */
        else if (!read_avi(path))
            rc = 275; /* MCIERR_FILE_NOT_FOUND: no file, or none that it can read */
        else {
            snprintf(alias, sizeof alias, "%s", device);
            is_open = 1;
            state = STOPPED;
            base = 0;
        }
    } else if (!is_open || strcmp(device, alias))
        rc = 263; /* MCIERR_INVALID_DEVICE_NAME */
    else if (!strcmp(verb, "close"))
        is_open = 0;
    else if (!strcmp(verb, "set") && !strcmp(rest, "time format ms"))
        ;
    else if (!strcmp(verb, "setaudio") && sscanf(rest, "volume to %ld", &n) == 1)
        volume = n;
    else if (!strcmp(verb, "put") && sscanf(rest, "window at %ld %ld %ld %ld", &x[0], &x[1], &x[2], &x[3]) == 4)
        memcpy(window, x, sizeof window);
    else if (!strcmp(verb, "where") && !strcmp(rest, "source"))
        snprintf(out, sizeof out, "0 0 %ld %ld", width, height);
    else if (!strcmp(verb, "where") && !strcmp(rest, "destination"))
        snprintf(out, sizeof out, "%ld %ld %ld %ld", window[0], window[1], window[2], window[3]);
    else if (!strcmp(verb, "play") && sscanf(rest, "from %ld", &n) == 1) {
        if (n < 0 || n > length)
            rc = 282; /* MCIERR_OUTOFRANGE */
        else {
            base = n;
            state = PLAYING;
            started = now_ms();
        }
    } else if (!strcmp(verb, "resume")) {
        if (state != PLAYING) {
            state = PLAYING;
            started = now_ms();
        }
    } else if (!strcmp(verb, "pause") || !strcmp(verb, "stop")) {
        base = position();
        state = strcmp(verb, "stop") ? PAUSED : STOPPED;
    } else if (!strcmp(verb, "status") && !strcmp(rest, "position"))
        snprintf(out, sizeof out, "%ld", position());
    else if (!strcmp(verb, "status") && !strcmp(rest, "length"))
        snprintf(out, sizeof out, "%ld", length);
    else if (!strcmp(verb, "status") && !strcmp(rest, "mode"))
        snprintf(out, sizeof out, "%s", state == PLAYING && position() == length ? "stopped" : modes[state]);
    else if (!strcmp(verb, "status") && !strcmp(rest, "volume"))
        snprintf(out, sizeof out, "%ld", volume);
    else
        rc = 261; /* MCIERR_UNRECOGNIZED_COMMAND */

    if (rc == 0 && out[0] && reply && reply_length > 0)
        snprintf(reply, reply_length, "%s", out);
    fprintf(stderr, "mci: %s -> %d %s\n", command, rc, rc == 0 ? out : "");
    return rc;
}
