/*
 * Stand-in for SHFileOperationA of the Windows DLL shell32, built as libshell32.so so that Mono
 * finds it for Declare/DllImport "shell32.dll". It copies, moves, deletes and renames for real the
 * files and folders named in the double-NUL-terminated lists pFrom/pTo, with the rules of the
 * shell that the callers rely on: wildcards in the sources (FOF_FILESONLY keeps them to files),
 * folders copied with their contents, one destination folder for every source or one destination
 * a source (FOF_MULTIDESTFILES), a single source copied to a destination that does not exist
 * taking that name, missing destination folders made, FOF_RENAMEONCOLLISION giving
 * "name - Copia.ext" instead of overwriting, and 0 returned on success, an error code otherwise.
 * There is no user here: where the shell would ask for a confirmation, the answer is yes; undo
 * (the recycle bin) and progress windows are not shown.
 *
 * The callers declare the structure two ways: with 32-bit Integer handles (hwnd, wFunc, pFrom...
 * packed as on 32-bit Windows) and with an IntPtr hwnd (the 64-bit layout). The stand-in reads
 * whichever it is given: in the first wFunc (1 to 4) follows hwnd at offset 4.
 *
 * Mono hands an ANSI string to native code only up to its first NUL, so of the lists pFrom and pTo
 * that SHFileOperationA receives only the first name arrives (the bytes past it are not the
 * caller's): the stand-in reads that one. A UTF-16 string (LPWStr) reaches native code whole, so
 * SHFileOperationW receives every name of its lists: a caller that queues several files declares
 * its structure with CharSet.Unicode and calls SHFileOperationW, as Windows' shell32 offers it too.
 */
#include <dirent.h>
#include <errno.h>
#include <fcntl.h>
#include <glob.h>
#include <libgen.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

#define FO_MOVE 1
#define FO_COPY 2
#define FO_DELETE 3
#define FO_RENAME 4
#define FOF_MULTIDESTFILES 0x1
#define FOF_RENAMEONCOLLISION 0x8
#define FOF_FILESONLY 0x80

typedef struct __attribute__((packed)) {  /* Integer hwnd, as 013 and 015 declare it (Pack 1) */
    int32_t hwnd;
    int32_t wFunc;
    const char *pFrom;
    const char *pTo;
    int16_t fFlags;
    int32_t fAnyOperationsAborted;
    int32_t hNameMappings;
    const char *lpszProgressTitle;
} OpStruct32;

typedef struct {          /* IntPtr hwnd, as 028 declares it */
    intptr_t hwnd;
    int32_t wFunc;
    const char *pFrom;
    const char *pTo;
    int16_t fFlags;
    int32_t fAnyOperationsAborted;
    int32_t hNameMappings;
    const char *lpszProgressTitle;
} OpStruct64;

typedef struct { char **v; int n; } List;

static void add(List *l, const char *s)
{
    l->v = realloc(l->v, sizeof(char *) * (l->n + 1));
    l->v[l->n++] = strdup(s);
}

static void free_list(List *l)
{
    for (int i = 0; i < l->n; i++) free(l->v[i]);
    free(l->v);
}

static int is_dir(const char *p) { struct stat st; return stat(p, &st) == 0 && S_ISDIR(st.st_mode); }
static int exists(const char *p) { struct stat st; return lstat(p, &st) == 0; }

/* The first name of a list (every name of a whole double-NUL list), backslashes turned into
   slashes, trailing ones cut. */
static List split(const char *multi, int whole)
{
    List l = { NULL, 0 };
    while (multi && *multi) {
        char *s = strdup(multi), *c;
        for (c = s; *c; c++) if (*c == '\\') *c = '/';
        size_t n = strlen(s);
        while (n > 1 && s[n - 1] == '/') s[--n] = 0;
        add(&l, s);
        free(s);
        multi = whole ? multi + strlen(multi) + 1 : NULL;
    }
    return l;
}

/* Sources with wildcards expanded; a name that matches nothing stays, to be reported missing. */
static List expand(List *from, int files_only)
{
    List out = { NULL, 0 };
    for (int i = 0; i < from->n; i++) {
        if (!strpbrk(from->v[i], "*?")) { add(&out, from->v[i]); continue; }
        glob_t g;
        if (glob(from->v[i], 0, NULL, &g) == 0) {
            for (size_t k = 0; k < g.gl_pathc; k++)
                if (!files_only || !is_dir(g.gl_pathv[k])) add(&out, g.gl_pathv[k]);
        }
        globfree(&g);
    }
    return out;
}

static char *join(const char *dir, const char *name)
{
    char *r = malloc(strlen(dir) + strlen(name) + 2);
    sprintf(r, "%s/%s", dir, name);
    return r;
}

static char *base_name(const char *p)
{
    char *t = strdup(p), *b = strdup(basename(t));
    free(t);
    return b;
}

static int make_dirs(const char *dir)
{
    char *t = strdup(dir);
    for (char *c = t + 1; *c; c++) {
        if (*c != '/') continue;
        *c = 0;
        mkdir(t, 0777);
        *c = '/';
    }
    int r = mkdir(t, 0777) == 0 || errno == EEXIST ? 0 : -1;
    free(t);
    return r;
}

static int make_parent(const char *path)
{
    char *t = strdup(path), *d = dirname(t);
    int r = make_dirs(d);
    free(t);
    return r;
}

/* "name - Copia.ext", "name - Copia (2).ext", ... the first that does not exist. */
static char *free_name(const char *path)
{
    char *r = malloc(strlen(path) + 32);
    const char *slash = strrchr(path, '/'), *dot = strrchr(path, '.');
    if (!dot || (slash && dot < slash) || is_dir(path)) dot = path + strlen(path);
    for (int k = 1;; k++) {
        if (k == 1) sprintf(r, "%.*s - Copia%s", (int)(dot - path), path, dot);
        else sprintf(r, "%.*s - Copia (%d)%s", (int)(dot - path), path, k, dot);
        if (!exists(r)) return r;
    }
}

static int copy_file(const char *from, const char *to)
{
    int in = open(from, O_RDONLY);
    if (in < 0) return errno;
    struct stat st;
    fstat(in, &st);
    int out = open(to, O_WRONLY | O_CREAT | O_TRUNC, st.st_mode & 0777);
    if (out < 0) { int e = errno; close(in); return e; }
    char buf[65536];
    ssize_t n;
    int r = 0;
    while ((n = read(in, buf, sizeof buf)) > 0)
        if (write(out, buf, n) != n) { r = errno ? errno : EIO; break; }
    if (n < 0) r = errno;
    close(in);
    close(out);
    return r;
}

static int copy_tree(const char *from, const char *to)
{
    if (!is_dir(from)) return copy_file(from, to);
    if (make_dirs(to) != 0) return errno;
    DIR *d = opendir(from);
    if (!d) return errno;
    struct dirent *e;
    int r = 0;
    while (!r && (e = readdir(d))) {
        if (!strcmp(e->d_name, ".") || !strcmp(e->d_name, "..")) continue;
        char *a = join(from, e->d_name), *b = join(to, e->d_name);
        r = copy_tree(a, b);
        free(a);
        free(b);
    }
    closedir(d);
    return r;
}

static int remove_tree(const char *path)
{
    if (!is_dir(path)) return unlink(path) == 0 ? 0 : errno;
    DIR *d = opendir(path);
    if (!d) return errno;
    struct dirent *e;
    int r = 0;
    while (!r && (e = readdir(d))) {
        if (!strcmp(e->d_name, ".") || !strcmp(e->d_name, "..")) continue;
        char *a = join(path, e->d_name);
        r = remove_tree(a);
        free(a);
    }
    closedir(d);
    return r ? r : (rmdir(path) == 0 ? 0 : errno);
}

static int copy_or_move(int func, List *src, List *dst, int flags)
{
    int multi = (flags & FOF_MULTIDESTFILES) && dst->n > 1;
    if (dst->n == 0) return 2;
    for (int i = 0; i < src->n; i++) {
        const char *s = src->v[i];
        if (!exists(s)) return 2;                       /* ERROR_FILE_NOT_FOUND */
        char *target;
        if (multi) {
            if (i >= dst->n) return 2;
            target = strdup(dst->v[i]);
        } else if (is_dir(dst->v[0]) || src->n > 1) {
            char *b = base_name(s);
            make_dirs(dst->v[0]);
            target = join(dst->v[0], b);
            free(b);
        } else {
            target = strdup(dst->v[0]);
        }
        if (strcmp(s, target) == 0 || (exists(target) && (flags & FOF_RENAMEONCOLLISION))) {
            char *t = free_name(target);
            free(target);
            target = t;
        }
        make_parent(target);
        int r = 0;
        if (exists(target) && is_dir(target) != is_dir(s)) r = 183;  /* ERROR_ALREADY_EXISTS */
        else if (func == FO_COPY) r = copy_tree(s, target);
        else if (rename(s, target) != 0) {
            if (is_dir(target) && is_dir(s)) r = copy_tree(s, target) ?: remove_tree(s);
            else if (errno == EXDEV) r = copy_tree(s, target) ?: remove_tree(s);
            else r = errno;
        }
        free(target);
        if (r) return r;
    }
    return 0;
}

static int do_operation(int func, const char *pFrom, const char *pTo, int flags, int32_t *aborted, int whole)
{
    List from = split(pFrom, whole), to = split(pTo, whole), src = expand(&from, flags & FOF_FILESONLY);
    int r = 0;
    *aborted = 0;
    if (src.n == 0) r = 2;
    else if (func == FO_COPY || func == FO_MOVE) r = copy_or_move(func, &src, &to, flags);
    else if (func == FO_DELETE) {
        for (int i = 0; i < src.n && !r; i++) r = exists(src.v[i]) ? remove_tree(src.v[i]) : 2;
    } else if (func == FO_RENAME) {
        for (int i = 0; i < src.n && !r; i++) {
            if (i >= to.n || !exists(src.v[i])) r = 2;
            else if (exists(to.v[i])) r = 183;
            else if (rename(src.v[i], to.v[i]) != 0) r = errno;
        }
    } else r = 87;                                      /* ERROR_INVALID_PARAMETER */
    free_list(&from);
    free_list(&to);
    free_list(&src);
    return r;
}

int SHFileOperationA(void *op)
{
    int32_t second = ((int32_t *)op)[1];
    if (second >= FO_MOVE && second <= FO_RENAME) {
        OpStruct32 *o = op;
        return do_operation(o->wFunc, o->pFrom, o->pTo, (uint16_t)o->fFlags, &o->fAnyOperationsAborted, 0);
    }
    OpStruct64 *o = op;
    return do_operation(o->wFunc, o->pFrom, o->pTo, (uint16_t)o->fFlags, &o->fAnyOperationsAborted, 0);
}

/* A double-NUL list of UTF-16 names as the same list in UTF-8. */
static char *utf8_list(const uint16_t *w)
{
    size_t n = 0;
    if (!w) return NULL;
    if (w[0]) while (w[n] || w[n + 1]) n++;     /* each name of the callers' lists ends in a NUL */
    char *r = malloc(3 * n + 8), *o = r;
    for (size_t i = 0; i <= n; i++) {
        uint32_t c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i < n && w[i + 1] >= 0xDC00 && w[i + 1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        if (c < 0x80) *o++ = c;
        else if (c < 0x800) { *o++ = 0xC0 | c >> 6; *o++ = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { *o++ = 0xE0 | c >> 12; *o++ = 0x80 | (c >> 6 & 0x3F); *o++ = 0x80 | (c & 0x3F); }
        else { *o++ = 0xF0 | c >> 18; *o++ = 0x80 | (c >> 12 & 0x3F); *o++ = 0x80 | (c >> 6 & 0x3F); *o++ = 0x80 | (c & 0x3F); }
    }
    *o++ = 0;
    *o = 0;
    return r;
}

int SHFileOperationW(void *op)
{
    int32_t second = ((int32_t *)op)[1];
    int func, flags, r;
    int32_t *aborted;
    char *from, *to;
    if (second >= FO_MOVE && second <= FO_RENAME) {
        OpStruct32 *o = op;
        func = o->wFunc; flags = (uint16_t)o->fFlags; aborted = &o->fAnyOperationsAborted;
        from = utf8_list((const uint16_t *)o->pFrom); to = utf8_list((const uint16_t *)o->pTo);
    } else {
        OpStruct64 *o = op;
        func = o->wFunc; flags = (uint16_t)o->fFlags; aborted = &o->fAnyOperationsAborted;
        from = utf8_list((const uint16_t *)o->pFrom); to = utf8_list((const uint16_t *)o->pTo);
    }
    r = do_operation(func, from, to, flags, aborted, 1);
    free(from);
    free(to);
    return r;
}
