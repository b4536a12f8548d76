/* Stand-in for the two Windows Kernel32 profile functions that src/FichierINI.vb declares,
   GetPrivateProfileStringA and WritePrivateProfileStringA, for Linux under Mono. The build
   (src/GPLdriver.vbproj) compiles it as libKernel32.so beside the program. Section and key
   names match without surrounding spaces and ignoring case; a backslash in a path is a separator. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

struct hit { int section; size_t insert, line, line_end; const char *val, *val_end; };

static void unix_path(const char *path, char *out, size_t size) {
    char *p;
    snprintf(out, size, "%s", path);
    for (p = out; *p; p++)
        if (*p == '\\') *p = '/';
}

static char *read_all(const char *path, size_t *len) {
    FILE *f = fopen(path, "rb");
    long n = 0;
    char *buf;
    if (f && fseek(f, 0, SEEK_END) == 0 && (n = ftell(f)) > 0) rewind(f);
    if (n < 0) n = 0;
    buf = malloc(n + 1);
    *len = f ? fread(buf, 1, n, f) : 0;
    buf[*len] = 0;
    if (f) fclose(f);
    return buf;
}

static void trim(const char **b, const char **e) {
    while (*b < *e && (**b == ' ' || **b == '\t')) (*b)++;
    while (*e > *b && ((*e)[-1] == ' ' || (*e)[-1] == '\t' || (*e)[-1] == '\r')) (*e)--;
}

static int same(const char *b, const char *e, const char *name) {
    const char *nb = name, *ne = name + strlen(name);
    trim(&b, &e);
    trim(&nb, &ne);
    return e - b == ne - nb && strncasecmp(b, nb, e - b) == 0;
}

/* Finds key in section; else tells whether the section exists and where a new key would go. */
static int find(const char *buf, const char *section, const char *key, struct hit *h) {
    const char *p = buf, *b, *e, *c, *nl, *next;
    int in = 0;
    memset(h, 0, sizeof *h);
    while (*p) {
        nl = strchr(p, '\n');
        next = nl ? nl + 1 : p + strlen(p);
        b = p;
        e = nl ? nl : next;
        trim(&b, &e);
        if (b < e && *b == '[') {
            c = memchr(b, ']', e - b);
            in = c && same(b + 1, c, section);
            if (in) h->section = 1, h->insert = next - buf;
        } else if (in && (c = memchr(b, '=', e - b)) != NULL) {
            h->insert = next - buf;
            if (same(b, c, key)) {
                h->line = p - buf;
                h->line_end = next - buf;
                h->val = c + 1;
                h->val_end = e;
                trim(&h->val, &h->val_end);
                return 1;
            }
        }
        p = next;
    }
    return 0;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *ret, int size, const char *file) {
    char path[4096];
    size_t len;
    struct hit h;
    const char *v, *ve;
    int n = 0, i, chars = 0;
    char *buf;
    unix_path(file, path, sizeof path);
    buf = read_all(path, &len);
    if (find(buf, section, key, &h)) {
        v = h.val;
        ve = h.val_end;
    } else {
        v = def ? def : "";
        ve = v + strlen(v);
    }
    if (size > 0) {
        n = ve - v < size - 1 ? (int)(ve - v) : size - 1;
        memcpy(ret, v, n);
        ret[n] = 0;
    }
    /* Mono hands the strings over in UTF-8: the caller counts characters, not bytes. */
    for (i = 0; i < n; i++)
        chars += ((unsigned char)ret[i] & 0xC0) != 0x80;
    free(buf);
    return chars;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file) {
    char path[4096];
    size_t len, at, cut;
    struct hit h;
    const char *eol;
    char *buf;
    FILE *f;
    int ok;
    unix_path(file, path, sizeof path);
    buf = read_all(path, &len);
    eol = strstr(buf, "\r\n") || len == 0 ? "\r\n" : "\n";
    if (find(buf, section, key, &h)) at = h.line, cut = h.line_end;
    else at = cut = h.section ? h.insert : len;
    f = fopen(path, "wb");
    if (!f) {
        free(buf);
        return 0;
    }
    fwrite(buf, 1, at, f);
    if (at > 0 && buf[at - 1] != '\n') fputs(eol, f);
    if (!h.section) fprintf(f, "[%s]%s", section, eol);
    fprintf(f, "%s=%s%s", key, value, eol);
    fputs(buf + cut, f);
    ok = fclose(f) == 0;
    free(buf);
    return ok;
}
