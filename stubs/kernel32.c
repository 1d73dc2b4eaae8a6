/* Stand-in for the two Windows kernel32 INI calls that BSini makes (GetPrivateProfileStringA,
 * WritePrivateProfileStringA), doing the real work on INI files: [section] lines and key=value
 * lines, names matched without regard to case as on Windows. A backslash in the path is a
 * folder separator. Built into libkernel32.so beside DalnoNix.dll, where Mono finds it for
 * Lib "kernel32". */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* The whole file as a string ("" for a missing file); the caller frees it. */
static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    long n = 0;
    char *data;
    if (f) { fseek(f, 0, SEEK_END); n = ftell(f); fseek(f, 0, SEEK_SET); }
    data = calloc(n + 1, 1);
    if (f) { n = (long)fread(data, 1, n, f); data[n] = 0; fclose(f); }
    return data;
}

/* Is line a "[section]" header, and is it the one named? */
static int is_header(char *line, const char *section, int *match)
{
    char buf[1024], *t, *end;
    strncpy(buf, line, sizeof buf - 1); buf[sizeof buf - 1] = 0;
    t = trim(buf);
    if (*t != '[' || !(end = strchr(t, ']'))) return 0;
    *end = 0;
    *match = strcasecmp(trim(t + 1), section) == 0;
    return 1;
}

/* Is line "key=value" for the key named? Then *value points at its trimmed value in buf. */
static int is_key(const char *line, const char *key, char *buf, size_t size, char **value)
{
    char *eq;
    strncpy(buf, line, size - 1); buf[size - 1] = 0;
    if (!(eq = strchr(buf, '='))) return 0;
    *eq = 0;
    if (strcasecmp(trim(buf), key) != 0) return 0;
    *value = trim(eq + 1);
    return 1;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *ret, int size, const char *file)
{
    char *path = unix_path(file), *data = read_all(path), *line, *save = NULL;
    char buf[4096], *value = NULL;
    const char *found = def ? def : "";
    int in = 0, match, n;
    /* A missing section or key name finds nothing, and the default is given. */
    if (!section || !key) *data = 0;
    for (line = strtok_r(data, "\r\n", &save); line; line = strtok_r(NULL, "\r\n", &save)) {
        if (is_header(line, section, &match)) in = match;
        else if (in && is_key(line, key, buf, sizeof buf, &value)) { found = value; break; }
    }
    if (size <= 0) n = 0;
    else {
        n = (int)strlen(found);
        if (n > size - 1) n = size - 1;
        memcpy(ret, found, n);
        ret[n] = 0;
    }
    free(data); free(path);
    return n;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char *path = unix_path(file), *data = read_all(path), *line, *next;
    char buf[4096], *old;
    int in = 0, match, done = 0;
    FILE *f = section && key && value ? fopen(path, "wb") : NULL;
    if (!f) { free(data); free(path); return 0; }
    for (line = data; *line; line = next) {
        size_t len = strcspn(line, "\n");
        next = line + len + (line[len] == '\n');
        if (line[len] == '\n') line[len] = 0;
        if (len && line[len - 1] == '\r') line[len - 1] = 0;
        if (!done && is_header(line, section, &match)) {
            if (in) { fprintf(f, "%s=%s\r\n", key, value); done = 1; }
            in = match;
        } else if (!done && in && is_key(line, key, buf, sizeof buf, &old)) {
            fprintf(f, "%s=%s\r\n", key, value); done = 1;
            continue;
        }
        fprintf(f, "%s\r\n", line);
    }
    if (!done) {
        if (!in) fprintf(f, "[%s]\r\n", section);
        fprintf(f, "%s=%s\r\n", key, value);
    }
    fclose(f); free(data); free(path);
    return 1;
}
