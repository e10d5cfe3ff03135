/* Stand-in for isxdl.dll, the download helper of Windows installers that 028 VelraNo's ClsIsxdl
 * declares: isxdl_Download, isxdl_AddFile, isxdl_DownloadFiles, isxdl_ClearFiles, isxdl_SetOption.
 * It downloads, with no window, the addresses this machine serves: file:// and ftp:// (passive,
 * binary; user and password from the address, else anonymous). Options are kept but change nothing
 * here, as they only dress the download dialog. Each function returns 1 on success, 0 on failure. */
#include <arpa/inet.h>
#include <netdb.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

#define MAX_FILES 64

static char *queue_url[MAX_FILES], *queue_file[MAX_FILES];
static int queued = 0;

/* Copies everything readable from fd into the file at path. */
static int save_stream(int fd, const char *path) {
    FILE *out = fopen(path, "wb");
    char buf[8192];
    ssize_t n;
    if (!out) return 0;
    while ((n = read(fd, buf, sizeof buf)) > 0) fwrite(buf, 1, (size_t)n, out);
    fclose(out);
    return n == 0;
}

static int connect_to(const char *host, int port) {
    struct addrinfo hints = {0}, *res;
    char sport[16];
    int fd;
    hints.ai_socktype = SOCK_STREAM;
    snprintf(sport, sizeof sport, "%d", port);
    if (getaddrinfo(host, sport, &hints, &res) != 0) return -1;
    fd = socket(res->ai_family, res->ai_socktype, 0);
    if (fd >= 0 && connect(fd, res->ai_addr, res->ai_addrlen) != 0) { close(fd); fd = -1; }
    freeaddrinfo(res);
    return fd;
}

/* Reads one FTP reply (multi-line ones to their end) and returns its code. */
static int ftp_reply(FILE *ctl, char *line, size_t size) {
    char code[4];
    if (!fgets(line, (int)size, ctl)) return -1;
    if (line[3] == '-') {
        memcpy(code, line, 3); code[3] = 0;
        while (fgets(line, (int)size, ctl))
            if (strncmp(line, code, 3) == 0 && line[3] == ' ') break;
    }
    return atoi(line);
}

static int ftp_cmd(FILE *ctl, int fd, char *line, size_t size, const char *fmt, const char *arg) {
    char cmd[1200];
    snprintf(cmd, sizeof cmd, fmt, arg);
    if (write(fd, cmd, strlen(cmd)) < 0) return -1;
    return ftp_reply(ctl, line, size);
}

/* Decodes %xx escapes in place. */
static void unescape(char *s) {
    char *o = s;
    for (; *s; s++, o++) {
        if (*s == '%' && s[1] && s[2]) { char h[3] = {s[1], s[2], 0}; *o = (char)strtol(h, NULL, 16); s += 2; }
        else *o = *s;
    }
    *o = 0;
}

static int download_ftp(const char *url, const char *path) {
    char spec[1024], user[256] = "anonymous", pass[256] = "anonymous", host[256], line[1024], *p, *at, *slash, *colon;
    int port = 21, ctl_fd, data_fd, ok = 0, h1, h2, h3, h4, p1, p2;
    FILE *ctl;
    snprintf(spec, sizeof spec, "%s", url + 6);
    slash = strchr(spec, '/');
    if (!slash) return 0;
    *slash = 0;
    at = strrchr(spec, '@');
    p = spec;
    if (at) {
        *at = 0;
        colon = strchr(spec, ':');
        if (colon) { *colon = 0; snprintf(pass, sizeof pass, "%s", colon + 1); unescape(pass); }
        snprintf(user, sizeof user, "%s", spec); unescape(user);
        p = at + 1;
    }
    colon = strchr(p, ':');
    if (colon) { *colon = 0; port = atoi(colon + 1); }
    snprintf(host, sizeof host, "%s", p);
    unescape(slash + 1);

    if ((ctl_fd = connect_to(host, port)) < 0) return 0;
    ctl = fdopen(ctl_fd, "r");
    if (ftp_reply(ctl, line, sizeof line) == 220
        && ftp_cmd(ctl, ctl_fd, line, sizeof line, "USER %s\r\n", user) / 100 <= 3
        && (line[0] == '2' || ftp_cmd(ctl, ctl_fd, line, sizeof line, "PASS %s\r\n", pass) / 100 == 2)
        && ftp_cmd(ctl, ctl_fd, line, sizeof line, "TYPE I\r\n", "") == 200
        && ftp_cmd(ctl, ctl_fd, line, sizeof line, "PASV\r\n", "") == 227
        && (p = strchr(line, '(')) != NULL
        && sscanf(p, "(%d,%d,%d,%d,%d,%d)", &h1, &h2, &h3, &h4, &p1, &p2) == 6) {
        /* The data connection goes to the control connection's host, as clients behind NAT do. */
        if ((data_fd = connect_to(host, p1 * 256 + p2)) >= 0) {
            int code = ftp_cmd(ctl, ctl_fd, line, sizeof line, "RETR %s\r\n", slash + 1);
            if (code == 150 || code == 125) {
                ok = save_stream(data_fd, path);
                close(data_fd);
                data_fd = -1;
                ok = ok && ftp_reply(ctl, line, sizeof line) == 226;
            }
            if (data_fd >= 0) close(data_fd);
        }
        ftp_cmd(ctl, ctl_fd, line, sizeof line, "QUIT\r\n", "");
    }
    fclose(ctl);
    return ok;
}

static int download(const char *url, const char *path) {
    if (!url || !path) return 0;
    if (strncmp(url, "file://", 7) == 0) {
        char src[1024];
        FILE *in;
        int ok;
        snprintf(src, sizeof src, "%s", url + 7);
        unescape(src);
        if (!(in = fopen(src, "rb"))) return 0;
        ok = save_stream(fileno(in), path);
        fclose(in);
        return ok;
    }
    if (strncmp(url, "ftp://", 6) == 0) return download_ftp(url, path);
    return 0;
}

short isxdl_Download(int hWndParent, const char *url, const char *file) {
    (void)hWndParent;
    return (short)download(url, file);
}

short isxdl_AddFile(const char *url, const char *file) {
    if (queued >= MAX_FILES || !url || !file) return 0;
    queue_url[queued] = strdup(url);
    queue_file[queued] = strdup(file);
    queued++;
    return 1;
}

void isxdl_ClearFiles(void) {
    while (queued > 0) { queued--; free(queue_url[queued]); free(queue_file[queued]); }
}

/* Downloads every queued file; stops at the first that fails. */
short isxdl_DownloadFiles(int hWnd) {
    int i;
    (void)hWnd;
    for (i = 0; i < queued; i++)
        if (!download(queue_url[i], queue_file[i])) return 0;
    return 1;
}

short isxdl_SetOption(const char *option, const char *value) {
    return (short)(option != NULL && value != NULL);
}
