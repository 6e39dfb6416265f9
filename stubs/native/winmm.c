/*
 * Stand-in for Windows winmm.dll (Mono finds it as libwinmm.so): mciSendStringA, the MCI
 * command string interface. There is no sound device here, so nothing is heard: the stand-in
 * keeps the devices that "open FILE alias NAME" opens, checks the file is there, and answers
 * "setaudio NAME ...", "play NAME [repeat]" and "close NAME" for them with the MCI error
 * codes (0 = done). No reply text is written back.
 */
#include <ctype.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_FILE_NOT_FOUND 275
#define MCIERR_MISSING_PARAMETER 273
#define MCIERR_DUPLICATE_ALIAS 289
#define MAXDEV 64

static char aliases[MAXDEV][128];

/* Next word of s (a "quoted" word is one word) into w; returns the rest or NULL at the end. */
static const char *word(const char *s, char *w, size_t n)
{
    size_t i = 0;
    while (*s && isspace((unsigned char)*s)) s++;
    if (!*s) return NULL;
    if (*s == '"') {
        s++;
        while (*s && *s != '"') { if (i + 1 < n) w[i++] = *s; s++; }
        if (*s == '"') s++;
    } else {
        while (*s && !isspace((unsigned char)*s)) { if (i + 1 < n) w[i++] = *s; s++; }
    }
    w[i] = 0;
    return s;
}

static int find(const char *name)
{
    for (int i = 0; i < MAXDEV; i++)
        if (aliases[i][0] && strcasecmp(aliases[i], name) == 0) return i;
    return -1;
}

/* Windows paths with backslashes are looked up with slashes. */
static int file_exists(const char *path)
{
    char p[1024];
    size_t i;
    for (i = 0; path[i] && i + 1 < sizeof p; i++) p[i] = path[i] == '\\' ? '/' : path[i];
    p[i] = 0;
    return access(p, R_OK) == 0;
}

int mciSendStringA(const char *command, char *ret, unsigned int retlen, void *callback)
{
    char verb[32], dev[1024], kw[32], name[128];
    const char *s;
    int d;
    (void)callback;
    if (ret && retlen) ret[0] = 0;
    if (!command || !(s = word(command, verb, sizeof verb))) return MCIERR_UNRECOGNIZED_COMMAND;
    if (!(s = word(s, dev, sizeof dev))) return MCIERR_MISSING_PARAMETER;

    if (strcasecmp(verb, "open") == 0) {
        strncpy(name, dev, sizeof name - 1);
        name[sizeof name - 1] = 0;
        if ((s = word(s, kw, sizeof kw)) && strcasecmp(kw, "alias") == 0 && word(s, name, sizeof name) == NULL)
            return MCIERR_MISSING_PARAMETER;
        if (!file_exists(dev)) return MCIERR_FILE_NOT_FOUND;
        if (find(name) >= 0) return MCIERR_DUPLICATE_ALIAS;
        for (d = 0; d < MAXDEV; d++)
            if (!aliases[d][0]) {
                strcpy(aliases[d], name);
                return 0;
            }
        return MCIERR_INVALID_DEVICE_NAME;
    }
    if ((d = find(dev)) < 0) return MCIERR_INVALID_DEVICE_NAME;
    if (strcasecmp(verb, "close") == 0) {
        aliases[d][0] = 0;
        return 0;
    }
    if (strcasecmp(verb, "play") == 0 || strcasecmp(verb, "stop") == 0 || strcasecmp(verb, "setaudio") == 0)
        return 0;
    return MCIERR_UNRECOGNIZED_COMMAND;
}
