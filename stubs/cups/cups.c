/*
 * cups.c - stand-in for the CUPS client library (libcups.so.2) as Mono's System.Drawing printing
 * calls it, so that the system-printer drivers print with no CUPS server. Built as
 * stubs/cups/bin/libcups.so.2; a process started with LD_LIBRARY_PATH=stubs/cups/bin loads it
 * in place of the system's libcups.
 * The printers are the folders in $WINSTUB_SPOOL (default /tmp/winspool), the same spool the
 * winspool stand-in (winstub.c) writes raw jobs to; the first in name order is the default.
 * A printed job (Mono renders it to PostScript) is copied to <spool>/<printer>/<n>-<title>.ps.
 * A printer has no PPD options: A4, 300 dpi, one paper source, monochrome.
 * Built by stubs/native/devices.targets (gcc -shared -fPIC -Wl,-soname,libcups.so.2).
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <dirent.h>
#include <time.h>
#include <unistd.h>
#include <sys/stat.h>

typedef struct {
    char *name;
    char *instance;
    int is_default;
    int num_options;
    void *options;
} cups_dest_t;

static const char *spool_dir(void)
{
    const char *d = getenv("WINSTUB_SPOOL");
    return d && *d ? d : "/tmp/winspool";
}

static int by_name(const void *a, const void *b)
{
    return strcmp(((const cups_dest_t *)a)->name, ((const cups_dest_t *)b)->name);
}

int cupsGetDests(cups_dest_t **dests)
{
    DIR *d = opendir(spool_dir());
    struct dirent *e;
    int n = 0, cap = 8;
    cups_dest_t *list = calloc((size_t)cap, sizeof *list);
    if (!d || !list) {
        if (d) closedir(d);
        *dests = list;
        return 0;
    }
    while ((e = readdir(d)) != NULL) {
        char path[2048];
        struct stat st;
        if (e->d_name[0] == '.')
            continue;
        snprintf(path, sizeof path, "%s/%s", spool_dir(), e->d_name);
        if (stat(path, &st) != 0 || !S_ISDIR(st.st_mode))
            continue;
        if (n == cap) {
            cups_dest_t *more = realloc(list, (size_t)(cap *= 2) * sizeof *list);
            if (!more) break;
            list = more;
        }
        memset(&list[n], 0, sizeof list[n]);
        list[n++].name = strdup(e->d_name);
    }
    closedir(d);
    qsort(list, (size_t)n, sizeof *list, by_name);
    if (n > 0)
        list[0].is_default = 1;
    *dests = list;
    return n;
}

void cupsFreeDests(int num, cups_dest_t *dests)
{
    int i;
    for (i = 0; dests && i < num; i++)
        free(dests[i].name);
    free(dests);
}

const char *cupsGetDefault(void)
{
    static char name[256];
    cups_dest_t *dests;
    int n = cupsGetDests(&dests);
    name[0] = 0;
    if (n > 0)
        snprintf(name, sizeof name, "%s", dests[0].name);
    cupsFreeDests(n, dests);
    return n > 0 ? name : NULL;
}

int cupsTempFd(char *filename, int len)
{
    char tmpl[] = "/tmp/cupsjob-XXXXXX";
    int fd = mkstemp(tmpl);
    if (fd >= 0 && filename && len > 0)
        snprintf(filename, (size_t)len, "%s", tmpl);
    return fd;
}

/* No PPD file: the printer is described only by its defaults. */
const char *cupsGetPPD(const char *printer)
{
    (void)printer;
    return "";
}

void *ppdOpenFile(const char *filename)
{
    (void)filename;
    return calloc(1, 512); /* a ppd_file_t with no sizes, groups or options */
}

void *ppdFindOption(void *ppd, const char *keyword)
{
    (void)ppd; (void)keyword;
    return NULL;
}

void ppdClose(void *ppd)
{
    free(ppd);
}

int cupsParseOptions(const char *arg, int num_options, void **options)
{
    (void)arg;
    if (options) *options = NULL;
    return num_options;
}

void cupsFreeOptions(int num_options, void *options)
{
    (void)num_options;
    free(options);
}

int cupsPrintFile(const char *printer, const char *filename, const char *title, int num_options, void *options)
{
    static int job;
    char path[2048], safe[128];
    FILE *in, *out;
    char buf[8192];
    size_t n, i;
    (void)num_options; (void)options;
    snprintf(safe, sizeof safe, "%s", title && *title ? title : "document");
    for (i = 0; safe[i]; i++)
        if (safe[i] == '/' || safe[i] == ' ') safe[i] = '_';
    snprintf(path, sizeof path, "%s/%s/%ld-%d-%d-%s.ps", spool_dir(), printer ? printer : "", (long)time(NULL), (int)getpid(), ++job, safe);
    if (!printer || !(in = fopen(filename, "rb")))
        return 0;
    if (!(out = fopen(path, "wb"))) {
        fclose(in);
        return 0;
    }
    while ((n = fread(buf, 1, sizeof buf, in)) > 0)
        fwrite(buf, 1, n, out);
    fclose(in);
    fclose(out);
    return job;
}
