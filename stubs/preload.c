/* Stand-in, preloaded with LD_PRELOAD under Mono, for two things this machine lacks:
 * - Windows' kernel32 private-profile calls that cIniFiles makes (Mono looks kernel32.dll up in
 *   the process's own symbols): GetPrivateProfileStringA and WritePrivateProfileStringA, on a
 *   real INI file, with Windows' '\' taken as a path separator;
 * - the modem lines of a serial port: a pseudo-terminal has none, so the modem-line ioctls that
 *   Mono's SerialPort makes on opening it are answered here. Nothing else changes. */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/ioctl.h>
#include <unistd.h>

static char *load(const char *file, char *path, size_t size)
{
    snprintf(path, size, "%s", file);
    for (char *c = path; *c; c++)
        if (*c == '\\') *c = '/';
    FILE *f = fopen(path, "rb");
    long n = 0;
    if (f && fseek(f, 0, SEEK_END) == 0) n = ftell(f);
    char *text = calloc(1, n > 0 ? n + 1 : 1);
    if (f) {
        rewind(f);
        n = fread(text, 1, n > 0 ? n : 0, f);
        text[n] = 0;
        fclose(f);
    }
    return text;
}

static void trim(const char **s, const char **e)
{
    while (*s < *e && isspace((unsigned char)**s)) (*s)++;
    while (*e > *s && isspace((unsigned char)(*e)[-1])) (*e)--;
}

static int same(const char *s, const char *e, const char *name)
{
    return strlen(name) == (size_t)(e - s) && strncasecmp(s, name, e - s) == 0;
}

/* Where key of section app stands in text: its line and value, or where the section ends. */
struct place { const char *line, *next, *value, *value_end, *section_end; };

static void find(const char *text, const char *app, const char *key, struct place *at)
{
    int inside = 0;
    memset(at, 0, sizeof *at);
    for (const char *p = text; *p;) {
        const char *eol = p + strcspn(p, "\n"), *next = *eol ? eol + 1 : eol;
        const char *s = p, *e = eol;
        trim(&s, &e);
        if (s < e && *s == '[') {
            if (at->section_end) break;
            const char *ns = s + 1, *ne = memchr(s, ']', e - s);
            if (!ne) ne = e;
            trim(&ns, &ne);
            if ((inside = same(ns, ne, app))) at->section_end = next;
        } else if (inside && s < e) {
            at->section_end = next;
            const char *eq = memchr(s, '=', e - s), *ke = eq;
            if (eq && !at->line) {
                trim(&s, &ke);
                if (same(s, ke, key)) {
                    at->line = p;
                    at->next = next;
                    at->value = eq + 1;
                    at->value_end = e;
                    trim(&at->value, &at->value_end);
                }
            }
        }
        p = next;
    }
}

unsigned GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                  char *buffer, unsigned size, const char *file)
{
    char path[4096];
    char *text = load(file, path, sizeof path);
    struct place at;
    const char *v = def ? def : "", *e = v + strlen(v);
    find(text, app, key, &at);
    if (at.line) {
        v = at.value;
        e = at.value_end;
    } else {
        while (e > v && e[-1] == ' ') e--;
    }
    size_t n = e - v;
    if (size == 0) n = 0;
    else if (n > size - 1) n = size - 1;
    if (size) {
        memcpy(buffer, v, n);
        buffer[n] = 0;
    }
    free(text);
    return n;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    /* cIniFiles' flush form passes Integer zeros: nothing is cached here, so nothing to do. */
    if ((uint32_t)(uintptr_t)app == 0) return 1;
    char path[4096];
    char *text = load(file, path, sizeof path);
    struct place at;
    find(text, app, key, &at);
    FILE *f = fopen(path, "wb");
    if (!f) {
        free(text);
        return 0;
    }
    const char *cut = at.line ? at.line : at.section_end ? at.section_end : text + strlen(text);
    const char *rest = at.line ? at.next : cut;
    fwrite(text, 1, cut - text, f);
    if (cut > text && cut[-1] != '\n') fputs("\r\n", f);
    if (!at.line && !at.section_end) fprintf(f, "[%s]\r\n", app);
    fprintf(f, "%s=%s\r\n%s", key, value, rest);
    free(text);
    return fclose(f) == 0;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, request, arg);
    if (r < 0 && (errno == ENOTTY || errno == EINVAL) && isatty(fd) &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET) *(int *)arg = 0;
        return 0;
    }
    return r;
}
