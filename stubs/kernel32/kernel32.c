/* Stand-in for kernel32.dll's GetPrivateProfileString (the only INI function CarMonitor calls),
   reached from Mono through <dllmap dll="kernel32.dll" target="libkernel32.so"/>.
   Build: gcc -shared -fPIC -O2 -o libkernel32.so stubs/kernel32/kernel32.c
   Strings arrive as UTF-8 (Ansi Declare). Reads [Section] Key=Value from the file itself: names are
   matched case-insensitively and trimmed, CRLF or LF, optional UTF-8 BOM, '\' taken as '/'.
   The value (or lpDefault when the file, section or key is missing) is copied cut to nSize-1
   bytes plus NUL; the count copied is returned. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *trim(char *s, char *end)
{
    while (s < end && isspace((unsigned char)*s)) s++;
    while (end > s && isspace((unsigned char)end[-1])) end--;
    *end = '\0';
    return s;
}

static int copy_out(const char *src, char *buf, int size)
{
    int n;
    if (!buf || size <= 0) return 0;
    n = (int)strlen(src);
    if (n > size - 1) {
        n = size - 1;
        while (n > 0 && ((unsigned char)src[n] & 0xC0) == 0x80) n--; /* keep UTF-8 whole */
    }
    memcpy(buf, src, n);
    buf[n] = '\0';
    return n;
}

static char *read_file(const char *name)
{
    char *path, *p, *data = NULL;
    long len;
    FILE *f;
    path = strdup(name);
    if (!path) return NULL;
    for (p = path; *p; p++) if (*p == '\\') *p = '/';
    f = fopen(path, "rb");
    free(path);
    if (!f) return NULL;
    if (fseek(f, 0, SEEK_END) == 0 && (len = ftell(f)) >= 0 && fseek(f, 0, SEEK_SET) == 0
        && (data = malloc(len + 1)) != NULL) {
        len = (long)fread(data, 1, len, f);
        data[len] = '\0';
    }
    fclose(f);
    return data;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *buf, int size, const char *file)
{
    char *data, *line, *next, *eq, *name;
    int in_section = 0, n;

    data = (section && key && file) ? read_file(file) : NULL;
    if (!data) return copy_out(def ? def : "", buf, size);

    line = data;
    if (strncmp(line, "\xEF\xBB\xBF", 3) == 0) line += 3;
    for (; line; line = next) {
        next = strchr(line, '\n');
        if (next) *next++ = '\0';
        line = trim(line, line + strlen(line));
        if (*line == '[') {
            char *close = strchr(line, ']');
            if (close) in_section = strcasecmp(trim(line + 1, close), section) == 0;
        } else if (in_section && *line != ';' && (eq = strchr(line, '=')) != NULL) {
            name = trim(line, eq);
            if (strcasecmp(name, key) == 0) {
                n = copy_out(trim(eq + 1, eq + 1 + strlen(eq + 1)), buf, size);
                free(data);
                return n;
            }
        }
    }
    free(data);
    return copy_out(def ? def : "", buf, size);
}
