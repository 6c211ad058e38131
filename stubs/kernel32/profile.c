/* STAND-IN for kernel32.dll's GetPrivateProfileString and WritePrivateProfileString, which
 * FunctionLib declares for Mikro.ini and which Linux does not have. The program's .exe.config maps
 * kernel32.dll to this library. Just these two functions, as FunctionLib calls them: section and
 * key names match without regard to case, "\" in the file name is read as "/", and a write with
 * no key (NULL) removes the whole section. Strings come as UTF-8 from Mono; the returned length
 * counts characters, as the caller cuts its buffer with it. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *path_of(const char *name)
{
    char *p = strdup(name), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = '\0';
    return s;
}

/* Reads the whole file; NULL when there is none. */
static char *read_all(const char *file)
{
    FILE *f = fopen(file, "rb");
    char *buf;
    long n;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    buf = malloc(n + 1);
    n = (long)fread(buf, 1, n, f);
    buf[n] = '\0';
    fclose(f);
    return buf;
}

/* Is the line "[section]"? */
static int is_section(char *line, const char *section)
{
    char *t = trim(line), *end;
    if (*t != '[' || !(end = strchr(t, ']'))) return 0;
    *end = '\0';
    return strcasecmp(trim(t + 1), section) == 0;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *buffer, int size, const char *file)
{
    char *name = path_of(file), *text = read_all(name), *line, *save = NULL;
    const char *value = def ? def : "";
    char *found = NULL;
    int in_section = 0, n = 0, i, chars = 0;
    free(name);
    if (text) {
        for (line = strtok_r(text, "\r\n", &save); line; line = strtok_r(NULL, "\r\n", &save)) {
            char copy[1024], *eq;
            strncpy(copy, line, sizeof copy - 1);
            copy[sizeof copy - 1] = '\0';
            if (*trim(copy) == '[') {
                in_section = is_section(copy, section);
                continue;
            }
            if (in_section && (eq = strchr(line, '='))) {
                *eq = '\0';
                if (strcasecmp(trim(line), key) == 0) {
                    found = trim(eq + 1);
                    break;
                }
            }
        }
        if (found) value = found;
    }
    if (size > 0) {
        n = (int)strlen(value);
        if (n > size - 1) {
            n = size - 1;
            /* no character is cut in half */
            while (n > 0 && ((unsigned char)value[n] & 0xC0) == 0x80) n--;
        }
        memcpy(buffer, value, n);
        buffer[n] = '\0';
        for (i = 0; i < n; i++)
            if (((unsigned char)value[i] & 0xC0) != 0x80) chars++;
    }
    free(text);
    return chars;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value,
                              const char *file)
{
    char *name = path_of(file), *text = read_all(name), *line, *next;
    FILE *out;
    int in_section = 0, done = 0, had_section = 0;
    if (!(out = fopen(name, "wb"))) {
        free(name);
        free(text);
        return 0;
    }
    if (!key) done = 1; /* nothing to write: the section's lines are left out below */
    for (line = text; line && *line; line = next) {
        char copy[1024], *eq;
        size_t len = strcspn(line, "\n");
        next = line[len] ? line + len + 1 : line + len;
        snprintf(copy, sizeof copy, "%.*s", (int)len, line);
        if (copy[0] && copy[strlen(copy) - 1] == '\r') copy[strlen(copy) - 1] = '\0';
        if (*trim(copy) == '[') {
            char probe[1024];
            if (in_section && !done) {
                fprintf(out, "%s=%s\r\n", key, value);
                done = 1;
            }
            strcpy(probe, copy);
            in_section = is_section(probe, section);
            had_section |= in_section;
        } else if (in_section && !done && (eq = strchr(copy, '='))) {
            char k[1024];
            snprintf(k, sizeof k, "%.*s", (int)(eq - copy), copy);
            if (strcasecmp(trim(k), key) == 0) {
                fprintf(out, "%s=%s\r\n", key, value);
                done = 1;
                continue;
            }
        }
        if (!key && in_section) continue;
        fprintf(out, "%s\r\n", copy);
    }
    if (!done) {
        if (!had_section) fprintf(out, "[%s]\r\n", section);
        fprintf(out, "%s=%s\r\n", key, value);
    }
    fclose(out);
    free(name);
    free(text);
    return 1;
}
