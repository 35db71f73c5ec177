/* Stand-in for the Windows DLL calls that 002_YouTubeToMP3/src declares, built by native.targets
   into libkernel32.so (with a copy named libKernel32.dll.so) and libuser32.so beside the exe.
   kernel32: GetPrivateProfileStringA / WritePrivateProfileStringA (ini.vb) read and write the named
   INI file for real, with Windows semantics; GetVolumeInformation(A) (Report.vb) gives the volume's
   serial number from statvfs' f_fsid, or a hash of /etc/machine-id.
   user32: GetWindowLong / SetWindowLong (frmMain.vb, Declare Auto) keep a value per (hwnd, index). */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/statvfs.h>

#define EXPORT __attribute__((visibility("default")))
#define ALIAS(f) __attribute__((alias(#f), visibility("default")))
#define SP " \t\r\n"

static char *unix_path(const char *p) {          /* the callers' paths end in "\name" */
    char *s = strdup(p ? p : ""), *c;
    for (c = s; *c; c++) if (*c == '\\') *c = '/';
    return s;
}
static char *trim(char *s) {
    char *e;
    s += strspn(s, SP);
    for (e = s + strlen(s); e > s && strchr(SP, e[-1]); ) *--e = 0;
    return s;
}
static char *read_file(const char *name) {       /* whole file, NUL-terminated; NULL if missing */
    char *p = unix_path(name), *b = NULL;
    FILE *f = fopen(p, "rb");
    long n;
    if (f && fseek(f, 0, SEEK_END) == 0 && (n = ftell(f)) >= 0 && (b = calloc(n + 1, 1))) {
        rewind(f);
        n = fread(b, 1, n, f);
        b[n] = 0;
    }
    if (f) fclose(f);
    free(p);
    return b;
}
/* Line kind: 1 = "[name]" header, 2 = "key=value", 0 = other. *name and *val point into line. */
static int parse(char *line, char **name, char **val) {
    char *s = trim(line), *e;
    if (*s == '[' && (e = strchr(s, ']'))) { *e = 0; *name = trim(s + 1); return 1; }
    if ((e = strchr(s, '='))) { *e = 0; *name = trim(s); *val = trim(e + 1); return 2; }
    return 0;
}

EXPORT int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                    char *buf, int size, const char *file) {
    char *text = read_file(file), *line, *next, *name, *val = NULL, *d, *found = NULL;
    int in = 0, n;
    if (size <= 0 || !buf) { free(text); return 0; }
    for (line = text; line && *line && !found; line = next) {
        if ((next = strchr(line, '\n'))) *next++ = 0;
        switch (parse(line, &name, &val)) {
        case 1: in = app && !strcasecmp(name, app); break;
        case 2: if (in && key && !strcasecmp(name, key)) found = val; break;
        }
    }
    if (found) {
        n = strlen(found);                       /* one pair of matching quotes is dropped */
        if (n > 1 && (*found == '"' || *found == '\'') && found[n - 1] == *found) found[n - 1] = 0, found++;
        d = strdup(found);
    } else {                                     /* the default loses its trailing blanks */
        d = strdup(def ? def : "");
        for (n = strlen(d); n > 0 && d[n - 1] == ' '; ) d[--n] = 0;
    }
    n = strlen(d);
    if (n > size - 1) n = size - 1;              /* cut to fit, as Windows does */
    memcpy(buf, d, n);
    buf[n] = 0;
    free(d);
    free(text);
    return n;
}

/* Replaces the key's line in place or adds it at the end of its section, making file and section as
   needed; a NULL value deletes the key, a NULL key the whole section. Nonzero on success. */
EXPORT int WritePrivateProfileStringA(const char *app, const char *key, const char *str,
                                      const char *file) {
    char *text, *line, *next, *name, *val, *copy, *p;
    int in = 0, done = !key || !str, ok;
    FILE *f;
    if (!app) return 1;
    text = read_file(file);
    p = unix_path(file);
    f = fopen(p, "wb");
    free(p);
    if (!f) { free(text); return 0; }
    for (line = text; line && *line; line = next) {
        if ((next = strchr(line, '\n'))) *next++ = 0;
        copy = strdup(line);
        switch (parse(copy, &name, &val)) {
        case 1:
            if (in && !done) fprintf(f, "%s=%s\r\n", key, str), done = 1;
            in = !strcasecmp(name, app);
            break;
        case 2:
            if (in && key && !strcasecmp(name, key)) {
                if (!done) fprintf(f, "%s=%s\r\n", key, str), done = 1;
                free(copy);
                continue;
            }
        }
        free(copy);
        if (!(in && !key)) fprintf(f, "%s\n", line);
    }
    if (!done) {
        if (!in) fprintf(f, "[%s]\r\n", app);
        fprintf(f, "%s=%s\r\n", key, str);
    }
    ok = fclose(f) == 0;
    free(text);
    return ok;
}

/* The maximum component length and flags are left alone: Report.vb's Declare passes them as plain
   Integers (Nothing), not as pointers. */
EXPORT int GetVolumeInformationA(const char *root, char *vol, int volsize, uint32_t *serial,
                                 void *maxlen, void *flags, char *fs, int fssize) {
    struct statvfs st;
    char *p = unix_path(root), *id, *c;
    uint32_t h = 0;
    (void)maxlen, (void)flags;
    if (statvfs(*p ? p : "/", &st) == 0) h = (uint32_t)(st.f_fsid ^ ((uint64_t)st.f_fsid >> 32));
    free(p);
    if (!h && (id = read_file("/etc/machine-id"))) {   /* FNV-1a of the machine id */
        for (h = 2166136261u, c = id; *c; c++) h = (h ^ (unsigned char)*c) * 16777619u;
        free(id);
    }
    if (serial) *serial = h ? h : 0x1234abcd;
    if (vol && volsize > 0) *vol = 0;
    if (fs && fssize > 0) snprintf(fs, fssize, "%s", "NTFS");
    return 1;
}
int GetVolumeInformation(const char *, char *, int, uint32_t *, void *, void *, char *, int)
    ALIAS(GetVolumeInformationA);

/* user32: one value per (hwnd, index); Set returns the previous value, Get 0 for an unset slot.
   Mono looks a Declare Auto up by its plain name first, then with "A" on Linux. */
static struct { intptr_t h; int i; long v; } slots[256];
static int nslots;
static long *slot(intptr_t h, int i, int make) {
    int k;
    for (k = 0; k < nslots; k++) if (slots[k].h == h && slots[k].i == i) return &slots[k].v;
    if (!make || nslots == 256) return NULL;
    slots[nslots].h = h, slots[nslots].i = i, slots[nslots].v = 0;
    return &slots[nslots++].v;
}
EXPORT intptr_t GetWindowLong(intptr_t h, int i) { long *v = slot(h, i, 0); return v ? *v : 0; }
EXPORT intptr_t SetWindowLong(intptr_t h, int i, int nv) {
    long *v = slot(h, i, 1), old = v ? *v : 0;
    if (v) *v = nv;
    return old;
}
intptr_t GetWindowLongA(intptr_t, int) ALIAS(GetWindowLong);
intptr_t SetWindowLongA(intptr_t, int, int) ALIAS(SetWindowLong);
