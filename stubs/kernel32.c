/* Stand-in for kernel32's GetPrivateProfileStringW and WritePrivateProfileStringW, which this
 * machine lacks (built as libkernel32.so beside the program). It reads and writes real INI files
 * with the Windows rules: a NULL section lists the section names and a NULL key the key names,
 * each ended by a null character; a NULL key deletes the section and a NULL value the key; the
 * count returned excludes the terminating null and counts UTF-16 characters, as Windows does.
 * IniFile passes its inputs as wide strings and the buffer as UTF-8 char*, which Mono copies back. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include "utf16.h"

#define MAX_LINES 4096

static char *lines[MAX_LINES];
static int count;

static char *trim(char *s) {
    while (*s == ' ' || *s == '\t') s++;
    char *end = s + strlen(s);
    while (end > s && strchr(" \t\r\n", end[-1])) *--end = 0;
    return s;
}

static void load(const char *file) {
    char buf[4096];
    FILE *f = fopen(file, "r");
    count = 0;
    if (!f) return;
    while (count < MAX_LINES && fgets(buf, sizeof buf, f)) lines[count++] = strdup(trim(buf));
    fclose(f);
}

static void release(void) {
    for (int i = 0; i < count; i++) free(lines[i]);
}

static void save(const char *file) {
    FILE *f = fopen(file, "w");
    for (int i = 0; f && i < count; i++) fprintf(f, "%s\n", lines[i]);
    if (f) fclose(f);
    release();
}

/* The section name of a "[name]" line, or NULL. */
static char *section_of(char *line, char *out) {
    size_t n = strlen(line);
    if (n < 2 || line[0] != '[' || line[n - 1] != ']') return NULL;
    memcpy(out, line + 1, n - 2);
    out[n - 2] = 0;
    return out;
}

/* The key of a "key=value" line, copied into out; *value points at the value. */
static char *key_of(char *line, char *out, char **value) {
    char *eq = strchr(line, '=');
    if (!eq || line[0] == ';') return NULL;
    memcpy(out, line, eq - line);
    out[eq - line] = 0;
    *value = trim(eq + 1);
    return trim(out);
}

/* Index of the section's header line, or -1. */
static int find_section(const char *section) {
    char name[4096];
    for (int i = 0; i < count; i++)
        if (section_of(lines[i], name) && strcasecmp(name, section) == 0) return i;
    return -1;
}

/* Appends s and its null character to buf while it fits. */
static int append(char *buf, int size, int used, const char *s) {
    int n = strlen(s);
    if (used + n + 2 > size) n = size - used - 2;
    if (n < 0) return used;
    memcpy(buf + used, s, n);
    buf[used + n] = 0;
    return used + n + 1;
}

/* The number of UTF-16 characters in the first n bytes of the UTF-8 text: its non-continuation bytes. */
static int units(const char *buf, int n) {
    int u = 0;
    for (int i = 0; i < n; i++) u += ((unsigned char)buf[i] & 0xC0) != 0x80;
    return u;
}

int GetPrivateProfileStringW(const uint16_t *wsection, const uint16_t *wkey, const uint16_t *wdef, char *buf, int size, const uint16_t *wfile) {
    char name[4096], *value, s[4096], k[4096], d[4096], file[4096];
    const char *section = utf8(wsection, s, sizeof s), *key = utf8(wkey, k, sizeof k), *def = utf8(wdef, d, sizeof d);
    int used = 0, start;
    if (size <= 0) return 0;
    load(utf8(wfile, file, sizeof file));
    if (!section) {
        for (int i = 0; i < count; i++)
            if (section_of(lines[i], name)) used = append(buf, size, used, name);
    } else if ((start = find_section(section)) >= 0) {
        for (int i = start + 1; i < count && !section_of(lines[i], name); i++) {
            if (!key_of(lines[i], name, &value)) continue;
            if (!key) used = append(buf, size, used, name);
            else if (strcasecmp(name, key) == 0) def = value;
        }
    }
    if (!section || !key) {
        buf[used] = 0;
    } else {
        used = append(buf, size, 0, def ? def : "");
        used = used > 0 ? used - 1 : 0;
    }
    release();
    return units(buf, used);
}

int WritePrivateProfileStringW(const uint16_t *wsection, const uint16_t *wkey, const uint16_t *wvalue, const uint16_t *wfile) {
    char name[4096], *old, s[4096], k[4096], v[4096], file[4096];
    const char *section = utf8(wsection, s, sizeof s), *key = utf8(wkey, k, sizeof k), *value = utf8(wvalue, v, sizeof v);
    utf8(wfile, file, sizeof file);
    int start, end, i;
    if (!section) return 0;
    load(file);
    start = find_section(section);
    for (end = start + 1; start >= 0 && end < count && !section_of(lines[end], name); end++) {}
    if (!key) {
        if (start >= 0) {
            for (i = start; i < end; i++) free(lines[i]);
            memmove(lines + start, lines + end, (count - end) * sizeof *lines);
            count -= end - start;
        }
    } else {
        char line[8192];
        snprintf(line, sizeof line, "%s=%s", key, value ? value : "");
        if (start < 0 && value) {
            snprintf(name, sizeof name, "[%s]", section);
            lines[count++] = strdup(name);
            start = count - 1;
            end = count;
        }
        for (i = start + 1; start >= 0 && i < end; i++) {
            if (!key_of(lines[i], name, &old) || strcasecmp(name, key) != 0) continue;
            free(lines[i]);
            if (value) lines[i] = strdup(line);
            else memmove(lines + i, lines + i + 1, (--count - i) * sizeof *lines);
            break;
        }
        if (start >= 0 && i == end && value && count < MAX_LINES) {
            memmove(lines + end + 1, lines + end, (count - end) * sizeof *lines);
            lines[end] = strdup(line);
            count++;
        }
    }
    save(file);
    return 1;
}
