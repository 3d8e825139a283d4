/* Stand-in for the Windows DLL calls the program makes (not a Windows library):
 * kernel32 GetPrivateProfileString / WritePrivateProfileString read and write real INI files,
 * user32 AnimateWindow only reports success (the window is shown without animation).
 * Built by the SysaRio project on non-Windows hosts; kernel32.dll is routed here by a Mono dllmap. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *unix_path(const char *p) {
    char *s = strdup(p ? p : "");
    for (char *c = s; *c; c++) if (*c == '\\') *c = '/';
    return s;
}

static char *trim(char *s) {
    while (isspace((unsigned char)*s)) s++;
    char *e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Reads the whole file into memory as lines; returns the count (0 when missing). */
static int read_lines(const char *file, char ***lines) {
    char *path = unix_path(file);
    FILE *f = fopen(path, "r");
    free(path);
    *lines = NULL;
    if (!f) return 0;
    int n = 0, cap = 0;
    char buf[4096];
    while (fgets(buf, sizeof buf, f)) {
        buf[strcspn(buf, "\r\n")] = 0;
        if (n == cap) { cap = cap ? cap * 2 : 16; *lines = realloc(*lines, cap * sizeof(char *)); }
        (*lines)[n++] = strdup(buf);
    }
    fclose(f);
    return n;
}

static int is_section(const char *line, const char *section) {
    char *copy = strdup(line), *t = trim(copy);
    int r = 0;
    size_t len = strlen(t);
    if (len >= 2 && t[0] == '[' && t[len - 1] == ']') {
        t[len - 1] = 0;
        r = section ? strcasecmp(trim(t + 1), section) == 0 : 1;
    }
    free(copy);
    return r;
}

/* Returns the value part of "key=value" when the line's key matches, else NULL. */
static char *key_value(const char *line, const char *key, char *scratch, size_t size) {
    const char *eq = strchr(line, '=');
    if (!eq) return NULL;
    snprintf(scratch, size, "%.*s", (int)(eq - line), line);
    if (strcasecmp(trim(scratch), key) != 0) return NULL;
    snprintf(scratch, size, "%s", eq + 1);
    return trim(scratch);
}

static int copy_out(char *out, int size, const char *value) {
    if (!out || size <= 0) return 0;
    int len = (int)strlen(value);
    if (len > size - 1) len = size - 1;
    memcpy(out, value, len);
    out[len] = 0;
    return len;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *out, int size, const char *file) {
    char **lines;
    int n = read_lines(file, &lines), in = 0, r = -1;
    char scratch[4096];
    for (int i = 0; i < n && r < 0; i++) {
        if (is_section(lines[i], NULL)) { in = is_section(lines[i], section); continue; }
        char *v = in && key ? key_value(lines[i], key, scratch, sizeof scratch) : NULL;
        if (v) r = copy_out(out, size, v);
    }
    for (int i = 0; i < n; i++) free(lines[i]);
    free(lines);
    return r >= 0 ? r : copy_out(out, size, def ? def : "");
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file) {
    char **lines;
    int n = read_lines(file, &lines), in = 0, sec_end = -1, done = 0;
    char *path = unix_path(file);
    FILE *f = fopen(path, "w");
    free(path);
    if (!f) return 0;
    char scratch[4096];
    for (int i = 0; i <= n; i++) {
        int header = i < n && is_section(lines[i], NULL);
        if (in && (i == n || header) && !done && key && value) {
            fprintf(f, "%s=%s\n", key, value);
            done = 1;
        }
        if (i == n) break;
        if (header) { in = is_section(lines[i], section); if (in) sec_end = i; }
        if (in && !key) continue;
        if (in && key && key_value(lines[i], key, scratch, sizeof scratch)) {
            if (value && !done) fprintf(f, "%s=%s\n", key, value);
            done = 1;
            continue;
        }
        fprintf(f, "%s\n", lines[i]);
    }
    if (sec_end < 0 && key && value) fprintf(f, "[%s]\n%s=%s\n", section, key, value);
    fclose(f);
    for (int i = 0; i < n; i++) free(lines[i]);
    free(lines);
    return 1;
}

int GetPrivateProfileStringA(const char *s, const char *k, const char *d, char *o, int n, const char *f) {
    return GetPrivateProfileString(s, k, d, o, n, f);
}

int WritePrivateProfileStringA(const char *s, const char *k, const char *v, const char *f) {
    return WritePrivateProfileString(s, k, v, f);
}

int AnimateWindow(void *hwnd, int time, int flags) { return 1; }
