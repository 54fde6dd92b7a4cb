/* Stand-in for the MCI CD audio of winmm.dll (mciSendString): the disc is the folder of WAV tracks named by BRILATIA_CD_DIR; no sound device. */
#include <dirent.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static int iswav(const struct dirent *e)
{
    size_t n = strlen(e->d_name);
    return n > 4 && !strcasecmp(e->d_name + n - 4, ".wav");
}

static int byname(const struct dirent **a, const struct dirent **b) { return strcmp((*a)->d_name, (*b)->d_name); }

/* number of tracks; fills path with track n (from 1) when asked */
static int tracks(int n, char *path)
{
    const char *dir = getenv("BRILATIA_CD_DIR");
    struct dirent **l;
    int c = dir ? scandir(dir, &l, iswav, byname) : -1;
    if (c < 0) return 0;
    for (int i = 0; i < c; i++) {
        if (i == n - 1) snprintf(path, 4096, "%s/%s", dir, l[i]->d_name);
        free(l[i]);
    }
    free(l);
    return c;
}

/* seconds of a WAV track: data chunk size / bytes per second from the fmt chunk */
static int seconds(const char *path)
{
    FILE *f = fopen(path, "rb");
    unsigned char h[8], fmt[16];
    unsigned rate = 0, size = 0;
    fseek(f, 12, SEEK_SET);
    while (fread(h, 1, 8, f) == 8) {
        unsigned len = h[4] | h[5] << 8 | h[6] << 16 | (unsigned)h[7] << 24;
        if (!memcmp(h, "data", 4)) { size = len; break; }
        if (!memcmp(h, "fmt ", 4) && fread(fmt, 1, 16, f) == 16) { rate = fmt[8] | fmt[9] << 8 | fmt[10] << 16 | (unsigned)fmt[11] << 24; len -= 16; }
        fseek(f, len + (len & 1), SEEK_CUR);
    }
    fclose(f);
    return rate ? size / rate : 0;
}

static const char *mode = "stopped";

int mciSendString(const char *cmd, char *ret, int retlen, int hwnd)
{
    char verb[16] = "", what[64] = "", path[4096];
    int n, from, to;
    sscanf(cmd, "%15s %*s %63[^\n]", verb, what);
    if (!strcmp(verb, "status")) {
        if (!strcmp(what, "mode")) snprintf(ret, retlen, "%s", mode);
        else if (!strcmp(what, "media present")) snprintf(ret, retlen, "%s", tracks(0, path) ? "true" : "false");
        else if (!strncmp(what, "number of tracks", 16)) snprintf(ret, retlen, "%d", tracks(0, path));
        else if (sscanf(what, "length track %d", &n) == 1 && n > 0 && n <= tracks(n, path)) { n = seconds(path); snprintf(ret, retlen, "%02d:%02d", n / 60, n % 60); }
        else return 274;
        return 0;
    }
    /* play [from T:m:s:f [to T:m:s:f]]: a track past the last one is out of range (MCIERR_OUTOFRANGE) */
    n = sscanf(what, "from %d:%*d:%*d:%*d to %d", &from, &to);
    if (!strcmp(verb, "play") && ((n >= 1 && (from < 1 || from > tracks(0, path))) || (n == 2 && to > tracks(0, path)))) return 282;
    if (!strcmp(verb, "play")) mode = "playing";
    if (!strcmp(verb, "pause")) mode = "paused";
    if (!strcmp(verb, "stop") || !strcmp(verb, "close")) mode = "stopped";
    const char *ok[] = { "open", "set", "play", "pause", "stop", "seek", "close" };
    for (n = 0; n < 7; n++) if (!strcmp(verb, ok[n])) return 0;
    return 261;
}
