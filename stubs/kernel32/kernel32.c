/* Stand-in for Windows' kernel32.dll, the private-profile (INI file) calls only, built to
 * libkernel32.so for Mono (the 004 program maps kernel32.dll to it in its App.config).
 * GetPrivateProfileStringA, GetPrivateProfileIntA and WritePrivateProfileStringA read and write
 * "[section]" / "key=value" files as the Windows API does: section and key names match without
 * regard to case, blanks around names and values are dropped, a value in matching quotes loses
 * them, lines starting with ';' are comments. Backslashes in the file name are taken as '/'.
 * A write with no section, key and value only flushes (nothing is cached here). */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define MAX_LINES 4096

typedef struct { char *lines[MAX_LINES]; int count; } IniText;

static void unix_path(const char *src, char *dst, size_t size)
{
    size_t i;
    for (i = 0; src[i] && i < size - 1; i++) dst[i] = (src[i] == '\\') ? '/' : src[i];
    dst[i] = '\0';
}

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = '\0';
    return s;
}

static int load(const char *file, IniText *ini)
{
    char path[4096], buf[4096];
    FILE *f;
    ini->count = 0;
    unix_path(file, path, sizeof path);
    if ((f = fopen(path, "r")) == NULL) return 0;
    while (ini->count < MAX_LINES && fgets(buf, sizeof buf, f)) {
        buf[strcspn(buf, "\r\n")] = '\0';
        ini->lines[ini->count++] = strdup(buf);
    }
    fclose(f);
    return 1;
}

static void release(IniText *ini)
{
    int i;
    for (i = 0; i < ini->count; i++) free(ini->lines[i]);
    ini->count = 0;
}

/* Section name of a "[name]" line (copied to out), or 0 when the line is no section header. */
static int section_of(const char *line, char *out, size_t size)
{
    char tmp[4096], *s, *close;
    strncpy(tmp, line, sizeof tmp - 1); tmp[sizeof tmp - 1] = '\0';
    s = trim(tmp);
    if (*s != '[' || (close = strchr(s, ']')) == NULL) return 0;
    *close = '\0';
    strncpy(out, trim(s + 1), size - 1); out[size - 1] = '\0';
    return 1;
}

/* Key of a "key=value" line (copied to key) and where its value starts, or NULL. */
static const char *key_of(const char *line, char *key, size_t size)
{
    const char *eq = strchr(line, '=');
    char tmp[4096];
    size_t n;
    if (eq == NULL || *line == ';') return NULL;
    n = (size_t)(eq - line) < sizeof tmp - 1 ? (size_t)(eq - line) : sizeof tmp - 1;
    memcpy(tmp, line, n); tmp[n] = '\0';
    strncpy(key, trim(tmp), size - 1); key[size - 1] = '\0';
    return eq + 1;
}

/* Index of the section header (or -1), and of the key's line in it (or -1). */
static int find(IniText *ini, const char *app, const char *keyName, int *keyLine)
{
    char name[4096];
    int i, sect = -1;
    *keyLine = -1;
    for (i = 0; i < ini->count; i++) {
        if (section_of(ini->lines[i], name, sizeof name)) {
            if (sect >= 0) break;
            if (strcasecmp(name, app) == 0) sect = i;
        } else if (sect >= 0 && keyName && key_of(ini->lines[i], name, sizeof name)
                   && strcasecmp(name, keyName) == 0) {
            *keyLine = i;
            break;
        }
    }
    return sect;
}

/* Looks the key up and copies its value (trimmed, quotes dropped) to out; 0 when not found. */
static int lookup(const char *app, const char *keyName, const char *file, char *out, size_t size)
{
    IniText ini;
    char key[4096], val[4096], *v;
    const char *raw;
    int line, found = 0;
    size_t n;
    if (app == NULL || keyName == NULL || file == NULL || !load(file, &ini)) return 0;
    find(&ini, app, keyName, &line);
    if (line >= 0) {
        raw = key_of(ini.lines[line], key, sizeof key);
        strncpy(val, raw, sizeof val - 1); val[sizeof val - 1] = '\0';
        v = trim(val);
        n = strlen(v);
        if (n >= 2 && (v[0] == '"' || v[0] == '\'') && v[n - 1] == v[0]) { v[n - 1] = '\0'; v++; }
        strncpy(out, v, size - 1); out[size - 1] = '\0';
        found = 1;
    }
    release(&ini);
    return found;
}

unsigned int GetPrivateProfileStringA(const char *app, const char *keyName, const char *def,
                                      char *ret, unsigned int size, const char *file)
{
    char val[4096];
    size_t n;
    if (ret == NULL || size == 0) return 0;
    if (!lookup(app, keyName, file, val, sizeof val)) {
        strncpy(val, def ? def : "", sizeof val - 1); val[sizeof val - 1] = '\0';
        trim(val);
    }
    n = strlen(val);
    if (n > size - 1) n = size - 1;
    memcpy(ret, val, n);
    ret[n] = '\0';
    return (unsigned int)n;
}

unsigned int GetPrivateProfileIntA(const char *app, const char *keyName, int def, const char *file)
{
    char val[4096];
    if (!lookup(app, keyName, file, val, sizeof val)) return (unsigned int)def;
    return (unsigned int)strtol(val, NULL, 10);
}

int WritePrivateProfileStringA(const char *app, const char *keyName, const char *value, const char *file)
{
    IniText ini;
    char path[4096], line[8192];
    FILE *f;
    int i, sect, keyLine, end, skipFrom = -1, skipTo = -1;

    if (app == NULL) return 1; /* flush: nothing is cached */
    if (file == NULL) return 0;
    load(file, &ini);
    sect = find(&ini, app, keyName, &keyLine);
    for (end = sect + 1; sect >= 0 && end < ini.count && !section_of(ini.lines[end], line, sizeof line); end++) ;
    if (keyName == NULL) { if (sect >= 0) { skipFrom = sect; skipTo = end; } }   /* delete section */
    else if (value == NULL) { if (keyLine >= 0) { skipFrom = keyLine; skipTo = keyLine + 1; } } /* delete key */
    else {
        snprintf(line, sizeof line, "%s=%s", keyName, value);
        if (keyLine >= 0) { free(ini.lines[keyLine]); ini.lines[keyLine] = strdup(line); }
        else if (ini.count + 2 <= MAX_LINES) {
            if (sect < 0) {
                char head[4096];
                snprintf(head, sizeof head, "[%s]", app);
                ini.lines[ini.count++] = strdup(head);
                end = ini.count;
            }
            while (end > sect + 1 && ini.lines[end - 1][strspn(ini.lines[end - 1], " \t")] == '\0') end--; /* before blank lines */
            memmove(&ini.lines[end + 1], &ini.lines[end], (size_t)(ini.count - end) * sizeof(char *));
            ini.lines[end] = strdup(line);
            ini.count++;
        }
    }
    unix_path(file, path, sizeof path);
    if ((f = fopen(path, "w")) == NULL) { release(&ini); return 0; }
    for (i = 0; i < ini.count; i++)
        if (i < skipFrom || i >= skipTo) fprintf(f, "%s\r\n", ini.lines[i]);
    fclose(f);
    release(&ini);
    return 1;
}
