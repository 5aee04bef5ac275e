/*
 * Stand-in for the three functions of the Windows kernel32.dll that WoT Mod Manager calls:
 * GetPrivateProfileStringA and WritePrivateProfileStringA (ini files: sections and keys are
 * case-insensitive, a backslash in the path is a folder separator) and CreateHardLink
 * (UTF-16 paths, made with link()). Built as libkernel32.so beside the program.
 *
 * Mono hands a VB `ByVal String` to an A function as a UTF-8 buffer and, after the call,
 * reads back as many bytes as the string has characters. For text beyond ASCII those bytes
 * end inside a character and Mono throws, so fit_back() leaves whole characters there.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

static void slashes(char *path)
{
    for (; *path; path++)
        if (*path == '\\')
            *path = '/';
}

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s))
        s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = 0;
    return s;
}

/* Bytes of the UTF-8 character that starts with c. */
static size_t char_len(unsigned char c)
{
    return c < 0x80 ? 1 : c < 0xE0 ? 2 : c < 0xF0 ? 3 : 4;
}

/* Makes the first (length in UTF-16 units) bytes of s whole UTF-8 characters. */
static void fit_back(const char *text)
{
    char *s = (char *)text;
    size_t units = 0, bytes, i = 0;
    if (!s)
        return;
    bytes = strlen(s);
    for (; i < bytes; i += char_len(s[i]))
        units += char_len(s[i]) == 4 ? 2 : 1;
    if (units == bytes)
        return;
    for (i = 0; i < units && i + char_len(s[i]) <= units; i += char_len(s[i]))
        ;
    memset(s + i, '?', units - i);
}

/* The whole file as lines, or NULL lines for a missing file. */
static char **read_lines(const char *file, int *count)
{
    char path[4096], line[8192];
    char **lines = NULL;
    FILE *f;
    *count = 0;
    snprintf(path, sizeof path, "%s", file);
    slashes(path);
    f = fopen(path, "r");
    if (!f)
        return NULL;
    while (fgets(line, sizeof line, f)) {
        line[strcspn(line, "\r\n")] = 0;
        lines = realloc(lines, (*count + 1) * sizeof *lines);
        lines[(*count)++] = strdup(line);
    }
    fclose(f);
    return lines;
}

static void free_lines(char **lines, int count)
{
    for (int i = 0; i < count; i++)
        free(lines[i]);
    free(lines);
}

/* Is this line the header of the section? */
static int is_section(const char *line, const char *section)
{
    char buf[8192], *s, *close;
    snprintf(buf, sizeof buf, "%s", line);
    s = trim(buf);
    if (*s != '[' || !(close = strchr(s, ']')))
        return 0;
    *close = 0;
    return strcasecmp(trim(s + 1), section) == 0;
}

/* The value of the line if it holds the key, else NULL. */
static char *key_value(char *line, const char *key, char *buf, size_t size)
{
    char *eq, *s;
    snprintf(buf, size, "%s", line);
    s = trim(buf);
    if (*s == '[' || !(eq = strchr(s, '=')))
        return NULL;
    *eq = 0;
    if (strcasecmp(trim(s), key) != 0)
        return NULL;
    return trim(eq + 1);
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                                      char *result, unsigned int size, const char *file)
{
    int count, in_section = 0;
    char **lines = read_lines(file, &count);
    char buf[8192];
    const char *value = def ? def : "";
    for (int i = 0; i < count; i++) {
        char *v;
        if (is_section(lines[i], section))
            in_section = 1;
        else if (trim(strcpy(buf, lines[i]))[0] == '[')
            in_section = 0;
        else if (in_section && (v = key_value(lines[i], key, buf, sizeof buf))) {
            value = v;
            break;
        }
    }
    snprintf(result, size, "%s", value);
    free_lines(lines, count);
    fit_back(section), fit_back(key), fit_back(def), fit_back(file);
    return strlen(result);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    int count, in_section = 0, found_section = 0, done = 0;
    char **lines = read_lines(file, &count);
    char path[4096], buf[8192];
    FILE *f;
    snprintf(path, sizeof path, "%s", file);
    slashes(path);
    f = fopen(path, "w");
    if (!f) {
        free_lines(lines, count);
        return 0;
    }
    for (int i = 0; i < count; i++) {
        if (is_section(lines[i], section)) {
            in_section = found_section = 1;
            if (!key) /* a NULL key removes the whole section */
                continue;
        } else if (trim(strcpy(buf, lines[i]))[0] == '[') {
            if (in_section && !done && key && value)
                fprintf(f, "%s=%s\n", key, value), done = 1;
            in_section = 0;
        } else if (in_section && !key) {
            continue;
        } else if (in_section && !done && key_value(lines[i], key, buf, sizeof buf)) {
            if (value) /* a NULL value removes the key */
                fprintf(f, "%s=%s\n", key, value);
            done = 1;
            continue;
        }
        fprintf(f, "%s\n", lines[i]);
    }
    if (!done && key && value) {
        if (!found_section)
            fprintf(f, "[%s]\n", section);
        fprintf(f, "%s=%s\n", key, value);
    }
    fclose(f);
    free_lines(lines, count);
    fit_back(section), fit_back(key), fit_back(value), fit_back(file);
    return 1;
}

/* UTF-16 to UTF-8, with backslashes turned into slashes. */
static void utf8_path(const unsigned short *w, char *out, size_t size)
{
    size_t n = 0;
    for (; *w && n + 4 < size; w++) {
        unsigned int c = *w;
        if (c >= 0xD800 && c < 0xDC00 && w[1] >= 0xDC00 && w[1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (*++w - 0xDC00);
        if (c == '\\')
            c = '/';
        if (c < 0x80)
            out[n++] = c;
        else if (c < 0x800)
            out[n++] = 0xC0 | c >> 6, out[n++] = 0x80 | (c & 0x3F);
        else if (c < 0x10000)
            out[n++] = 0xE0 | c >> 12, out[n++] = 0x80 | (c >> 6 & 0x3F), out[n++] = 0x80 | (c & 0x3F);
        else
            out[n++] = 0xF0 | c >> 18, out[n++] = 0x80 | (c >> 12 & 0x3F),
            out[n++] = 0x80 | (c >> 6 & 0x3F), out[n++] = 0x80 | (c & 0x3F);
    }
    out[n] = 0;
}

int CreateHardLink(const unsigned short *new_name, const unsigned short *existing, void *security)
{
    char to[4096], from[4096];
    (void)security;
    utf8_path(new_name, to, sizeof to);
    utf8_path(existing, from, sizeof from);
    return link(from, to) == 0;
}
