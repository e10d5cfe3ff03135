/*
 * Stand-in for the INI ("private profile") functions of the Windows DLL kernel32, built as
 * libkernel32.so so that Mono finds it for Declare/DllImport "kernel32". Only the functions the
 * suite declares: GetPrivateProfileStringA, GetPrivateProfileIntA, GetPrivateProfileSectionA,
 * GetPrivateProfileSectionNamesA and WritePrivateProfileStringA. They read and write the named
 * file for real, with the Windows rules the callers rely on: names compared without case, values
 * trimmed (and unquoted), the default when a key or the file is missing, a NULL section or key
 * listing the names as NUL-separated strings ending in two NULs, a NULL key deleting a section
 * and a NULL value deleting a key. Strings arrive from Mono as UTF-8; counts are in characters.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <dirent.h>
#include <sys/stat.h>

typedef struct { char **v; int n; } Lines;

/* Backslashes become slashes, and each part of the path that does not exist as written takes the
 * name of the entry of its folder that differs only in case, as Windows' file names do. */
static char *fix_path(const char *p)
{
    char *s = strdup(p ? p : ""), *c, *part;
    for (c = s; *c; c++) if (*c == '\\') *c = '/';
    for (part = s; part && *part; part = strchr(part + 1, '/')) {
        char *end = strchr(part + 1, '/'), save = end ? *end : 0;
        struct stat st;
        DIR *d;
        struct dirent *e;
        if (end) *end = 0;
        if (*part == '/' && part[1] && stat(s, &st) != 0) {
            *part = 0;
            d = opendir(part == s ? "/" : s);
            *part = '/';
            while (d && (e = readdir(d)))
                if (strcasecmp(e->d_name, part + 1) == 0) { memcpy(part + 1, e->d_name, strlen(e->d_name)); break; }
            if (d) closedir(d);
        }
        if (end) *end = save;
    }
    return s;
}

static Lines read_lines(const char *file)
{
    Lines l = { NULL, 0 };
    char *path = fix_path(file), buf[65536];
    FILE *f = fopen(path, "rb");
    free(path);
    if (!f) return l;
    while (fgets(buf, sizeof buf, f)) {
        size_t n = strlen(buf);
        while (n && (buf[n - 1] == '\n' || buf[n - 1] == '\r')) buf[--n] = 0;
        /* A text that Mono writes in its ANSI encoding (UTF-8 here) begins with a byte-order mark. */
        int bom = l.n == 0 && !strncmp(buf, "\xEF\xBB\xBF", 3) ? 3 : 0;
        l.v = realloc(l.v, sizeof(char *) * (l.n + 1));
        l.v[l.n++] = strdup(buf + bom);
    }
    fclose(f);
    return l;
}

static void free_lines(Lines *l)
{
    for (int i = 0; i < l->n; i++) free(l->v[i]);
    free(l->v);
}

static const char *skip_ws(const char *s) { while (*s == ' ' || *s == '\t') s++; return s; }

/* Copies s[0..n) trimmed into a new string. */
static char *trimmed(const char *s, size_t n)
{
    while (n && (*s == ' ' || *s == '\t')) { s++; n--; }
    while (n && (s[n - 1] == ' ' || s[n - 1] == '\t')) n--;
    char *r = malloc(n + 1);
    memcpy(r, s, n);
    r[n] = 0;
    return r;
}

/* The section name of a header line "[name]", or NULL. */
static char *section_of(const char *line)
{
    const char *s = skip_ws(line), *e;
    if (*s != '[' || !(e = strchr(s, ']'))) return NULL;
    return trimmed(s + 1, e - s - 1);
}

static int is_comment(const char *line) { const char *s = skip_ws(line); return *s == ';' || *s == 0; }

/* The key of an entry line (text before '=', trimmed, or the whole line). */
static char *key_of(const char *line)
{
    const char *eq = strchr(line, '=');
    return trimmed(line, eq ? (size_t)(eq - line) : strlen(line));
}

/* Index of the header of the section, or -1. */
static int find_section(Lines *l, const char *app)
{
    for (int i = 0; i < l->n; i++) {
        char *s = section_of(l->v[i]);
        int hit = s && strcasecmp(s, app) == 0;
        free(s);
        if (hit) return i;
    }
    return -1;
}

/* Index one past the section's last line. */
static int section_end(Lines *l, int head)
{
    int i = head + 1;
    while (i < l->n) {
        char *s = section_of(l->v[i]);
        if (s) { free(s); break; }
        i++;
    }
    return i;
}

static int find_key(Lines *l, int head, const char *key)
{
    int end = section_end(l, head);
    for (int i = head + 1; i < end; i++) {
        if (is_comment(l->v[i])) continue;
        char *k = key_of(l->v[i]);
        int hit = strcasecmp(k, key) == 0;
        free(k);
        if (hit) return i;
    }
    return -1;
}

static int utf8_chars(const char *s, size_t n)
{
    int c = 0;
    for (size_t i = 0; i < n; i++) if ((s[i] & 0xC0) != 0x80) c++;
    return c;
}

/* Copies a single string into buf (truncated to size-1); returns the characters copied. */
static int copy_string(const char *src, char *buf, int size)
{
    if (!buf || size <= 0) return 0;
    size_t n = strlen(src);
    if (n > (size_t)size - 1) {
        n = size - 1;
        while (n && (src[n] & 0xC0) == 0x80) n--;
    }
    memcpy(buf, src, n);
    buf[n] = 0;
    return utf8_chars(buf, n);
}

/* Copies a list of strings as "a\0b\0\0"; a list that does not fit is cut and gives size-2. */
static int copy_list(char **items, int count, char *buf, int size)
{
    if (!buf || size <= 0) return 0;
    if (size < 2) { buf[0] = 0; return 0; }
    size_t pos = 0;
    for (int i = 0; i < count; i++) {
        size_t n = strlen(items[i]);
        if (pos + n + 2 > (size_t)size) {
            size_t room = size - 2 - pos;
            memcpy(buf + pos, items[i], room);
            buf[size - 2] = 0;
            buf[size - 1] = 0;
            return size - 2;
        }
        memcpy(buf + pos, items[i], n + 1);
        pos += n + 1;
    }
    buf[pos] = 0;
    if (pos == 0) buf[1] = 0;
    return utf8_chars(buf, pos);
}

static void free_list(char **items, int count)
{
    for (int i = 0; i < count; i++) free(items[i]);
    free(items);
}

static int section_names(Lines *l, char *buf, int size)
{
    char **names = NULL;
    int count = 0;
    for (int i = 0; i < l->n; i++) {
        char *s = section_of(l->v[i]);
        if (!s) continue;
        names = realloc(names, sizeof(char *) * (count + 1));
        names[count++] = s;
    }
    int r = copy_list(names, count, buf, size);
    free_list(names, count);
    return r;
}

/* The section's lines; with keys_only, only the keys, else "key=value". */
static int section_entries(Lines *l, const char *app, int keys_only, char *buf, int size)
{
    char **items = NULL;
    int count = 0, head = find_section(l, app);
    if (head >= 0) {
        int end = section_end(l, head);
        for (int i = head + 1; i < end; i++) {
            if (is_comment(l->v[i])) continue;
            const char *line = l->v[i], *eq = strchr(line, '=');
            char *item;
            if (keys_only || !eq) {
                item = key_of(line);
            } else {
                char *k = key_of(line), *v = trimmed(eq + 1, strlen(eq + 1));
                item = malloc(strlen(k) + strlen(v) + 2);
                sprintf(item, "%s=%s", k, v);
                free(k);
                free(v);
            }
            items = realloc(items, sizeof(char *) * (count + 1));
            items[count++] = item;
        }
    }
    int r = copy_list(items, count, buf, size);
    free_list(items, count);
    return r;
}

/* The value of the key (trimmed, outer quotes removed), or NULL. */
static char *lookup(Lines *l, const char *app, const char *key)
{
    int head = find_section(l, app);
    if (head < 0) return NULL;
    int i = find_key(l, head, key);
    if (i < 0) return NULL;
    const char *eq = strchr(l->v[i], '=');
    if (!eq) return NULL;
    char *v = trimmed(eq + 1, strlen(eq + 1));
    size_t n = strlen(v);
    if (n >= 2 && (v[0] == '"' || v[0] == '\'') && v[n - 1] == v[0]) {
        memmove(v, v + 1, n - 2);
        v[n - 2] = 0;
    }
    return v;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    Lines l = read_lines(file);
    int r;
    if (!app) {
        r = section_names(&l, buf, size);
    } else if (!key) {
        r = section_entries(&l, app, 1, buf, size);
    } else {
        char *v = lookup(&l, app, key);
        if (v) {
            r = copy_string(v, buf, size);
            free(v);
        } else {
            char *d = trimmed(def ? def : "", strlen(def ? def : ""));
            r = copy_string(d, buf, size);
            free(d);
        }
    }
    free_lines(&l);
    return r;
}

int GetPrivateProfileIntA(const char *app, const char *key, int def, const char *file)
{
    Lines l = read_lines(file);
    char *v = lookup(&l, app ? app : "", key ? key : "");
    int r = def;
    if (v) {
        r = (int)strtol(v, NULL, (v[0] == '0' && (v[1] == 'x' || v[1] == 'X')) ? 16 : 10);
        free(v);
    }
    free_lines(&l);
    return r;
}

int GetPrivateProfileSectionA(const char *app, char *buf, int size, const char *file)
{
    Lines l = read_lines(file);
    int r = section_entries(&l, app ? app : "", 0, buf, size);
    free_lines(&l);
    return r;
}

int GetPrivateProfileSectionNamesA(char *buf, int size, const char *file)
{
    Lines l = read_lines(file);
    int r = section_names(&l, buf, size);
    free_lines(&l);
    return r;
}

static void remove_lines(Lines *l, int from, int to)
{
    for (int i = from; i < to; i++) free(l->v[i]);
    memmove(l->v + from, l->v + to, sizeof(char *) * (l->n - to));
    l->n -= to - from;
}

static void insert_line(Lines *l, int at, char *line)
{
    l->v = realloc(l->v, sizeof(char *) * (l->n + 1));
    memmove(l->v + at + 1, l->v + at, sizeof(char *) * (l->n - at));
    l->v[at] = line;
    l->n++;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    if (!app || !file) return 0;
    Lines l = read_lines(file);
    int head = find_section(&l, app), n = l.n;
    if (!key) {
        if (head >= 0) remove_lines(&l, head, section_end(&l, head));
    } else if (!value) {
        int i = head >= 0 ? find_key(&l, head, key) : -1;
        if (i >= 0) remove_lines(&l, i, i + 1);
    } else {
        char *line = malloc(strlen(key) + strlen(value) + 2);
        sprintf(line, "%s=%s", key, value);
        if (head < 0) {
            char *h = malloc(strlen(app) + 3);
            sprintf(h, "[%s]", app);
            insert_line(&l, l.n, h);
            insert_line(&l, l.n, line);
        } else {
            int i = find_key(&l, head, key);
            if (i >= 0) {
                free(l.v[i]);
                l.v[i] = line;
            } else {
                /* After the section's last entry, before any blank lines that end it. */
                int at = section_end(&l, head);
                while (at > head + 1 && *skip_ws(l.v[at - 1]) == 0) at--;
                insert_line(&l, at, line);
            }
        }
    }
    if (l.n == n && (!key || !value)) { free_lines(&l); return 1; } /* nothing to delete */
    char *path = fix_path(file);
    FILE *f = fopen(path, "wb");
    free(path);
    if (!f) { free_lines(&l); return 0; }
    for (int i = 0; i < l.n; i++) fprintf(f, "%s\r\n", l.v[i]);
    fclose(f);
    free_lines(&l);
    return 1;
}
