/*
 * Stand-in for the Windows rule that a backslash separates folders, in the file opens of
 * libgdiplus (GDI+, behind Image.FromFile and New Bitmap(file)). Regul5 builds its image paths
 * with backslashes ("...SimuleringDemo\Bilder\x.png"): MONO_IOMAP=all maps them for Mono's managed
 * I/O, so File.Exists finds the file, but libgdiplus hands the raw name to fopen, which fails.
 * Preloaded into mono (LD_PRELOAD=libwinpath.so), this opens a name with backslashes that fopen
 * can't open once more with each backslash read as '/'. Every other open goes through unchanged.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <string.h>

FILE *fopen(const char *path, const char *mode)
{
    static FILE *(*real_fopen)(const char *, const char *);
    char mapped[4096], *p;
    FILE *f;
    if (!real_fopen) real_fopen = (FILE *(*)(const char *, const char *))dlsym(RTLD_NEXT, "fopen");
    f = real_fopen(path, mode);
    if (f || !path || !strchr(path, '\\') || strlen(path) >= sizeof mapped) return f;
    strcpy(mapped, path);
    for (p = mapped; (p = strchr(p, '\\')); p++) *p = '/';
    return real_fopen(mapped, mode);
}
