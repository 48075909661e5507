/* Stand-in for the two functions of Windows' kernel32.dll that zalratec's INI module declares:
 * GetPrivateProfileString and WritePrivateProfileString, over a plain "[section] key=value" file.
 * Mono finds it beside the program as kernel32.dll.so (no Windows here). */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s) {
    char *e;
    while (*s == ' ' || *s == '\t') s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r' || e[-1] == '\n')) *--e = 0;
    return s;
}

/* Reads the whole file; NULL when there is none. */
static char *slurp(const char *path) {
    FILE *f = fopen(path, "rb");
    long n;
    char *buf;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END); n = ftell(f); fseek(f, 0, SEEK_SET);
    buf = malloc(n + 1);
    n = (long)fread(buf, 1, n, f);
    buf[n] = 0;
    fclose(f);
    return buf;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *out, int size, const char *path) {
    char *text = slurp(path), *line, *next, *found = NULL;
    int insec = 0, n;
    if (text) {
        for (line = text; line && !found; line = next) {
            char *l, *eq;
            next = strchr(line, '\n');
            if (next) *next++ = 0;
            l = trim(line);
            if (*l == '[') {
                char *r = strchr(l, ']');
                if (r) *r = 0;
                insec = strcasecmp(trim(l + 1), section) == 0;
            } else if (insec && (eq = strchr(l, '=')) != NULL) {
                *eq = 0;
                if (strcasecmp(trim(l), key) == 0) found = trim(eq + 1);
            }
        }
    }
    if (!found) found = (char *)(def ? def : "");
    n = (int)strlen(found);
    if (n > size - 1) n = size - 1;
    memcpy(out, found, n);
    out[n] = 0;
    free(text);
    return n;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *path) {
    char *text = slurp(path), *line, *next;
    FILE *f;
    int insec = 0, done = 0, seen = 0;
    if (!text) text = calloc(1, 1);
    f = fopen(path, "wb");
    if (!f) { free(text); return 0; }
    for (line = text; line; line = next) {
        char *copy, *l, *eq;
        next = strchr(line, '\n');
        if (next) *next++ = 0;
        else if (!*line) break;
        copy = strdup(line);
        l = trim(copy);
        if (*l == '[') {
            char *r = strchr(l, ']');
            if (insec && !done) { fprintf(f, "%s=%s\r\n", key, value); done = 1; }
            if (r) *r = 0;
            insec = strcasecmp(trim(l + 1), section) == 0;
            seen |= insec;
        } else if (insec && !done && (eq = strchr(l, '=')) != NULL) {
            *eq = 0;
            if (strcasecmp(trim(l), key) == 0) {
                fprintf(f, "%s=%s\r\n", key, value);
                done = 1;
                free(copy);
                continue;
            }
        }
        fprintf(f, "%s\n", line);
        free(copy);
    }
    if (!done) {
        if (!seen) fprintf(f, "[%s]\r\n", section);
        fprintf(f, "%s=%s\r\n", key, value);
    }
    fclose(f);
    free(text);
    return 1;
}
