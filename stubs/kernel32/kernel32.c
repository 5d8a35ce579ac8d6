/*
 * Stand-in for the two profile (INI file) functions of Windows' kernel32.dll that funcions.vb
 * declares: GetPrivateProfileStringA and WritePrivateProfileStringA. Mono's dllmap in app.config
 * sends "kernel32.dll" to this library, libkernel32.so, built beside WindowsApplication1.exe.
 * Section and key names match without regard to case, and "\" in a file name is a separator.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* The file name with "\" turned into "/"; the caller frees it. */
static char *unix_path(const char *name)
{
    char *path = strdup(name), *p;
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return path;
}

/* The whole file, NUL-terminated, or NULL when it cannot be read. */
static char *read_file(const char *name, size_t *length)
{
    char *path = unix_path(name), *text = NULL;
    FILE *f = fopen(path, "rb");
    free(path);
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    *length = (size_t)ftell(f);
    fseek(f, 0, SEEK_SET);
    text = malloc(*length + 1);
    *length = fread(text, 1, *length, f);
    text[*length] = '\0';
    fclose(f);
    return text;
}

/* Start and length of a line's text without surrounding blanks and line ending. */
static void trim(const char *start, const char *end, const char **from, size_t *n)
{
    while (start < end && (*start == ' ' || *start == '\t'))
        start++;
    while (end > start && (end[-1] == ' ' || end[-1] == '\t' || end[-1] == '\r' || end[-1] == '\n'))
        end--;
    *from = start;
    *n = (size_t)(end - start);
}

static int same_name(const char *a, size_t n, const char *name)
{
    return n == strlen(name) && strncasecmp(a, name, n) == 0;
}

/*
 * Finds a key of a section. Returns 1 when the section exists; *line and *line_end then mark the
 * key's line (both NULL when the key is absent) and *section_end the end of the section's last
 * non-blank line, where a new key goes.
 */
static int find_key(const char *text, const char *section, const char *key, const char **line,
                    const char **line_end, const char **section_end)
{
    const char *p = text, *eol, *s;
    size_t n;
    int inside = 0, found = 0;
    *line = *line_end = *section_end = NULL;
    while (*p) {
        eol = strchr(p, '\n');
        eol = eol ? eol + 1 : p + strlen(p);
        trim(p, eol, &s, &n);
        if (n > 0 && s[0] == '[') {
            const char *close = memchr(s, ']', n);
            const char *name;
            size_t len;
            if (inside)
                return 1;
            trim(s + 1, close ? close : s + n, &name, &len);
            inside = same_name(name, len, section);
            if (inside) {
                found = 1;
                *section_end = eol;
            }
        } else if (inside && n > 0) {
            const char *equals = memchr(s, '=', n);
            *section_end = eol;
            if (equals) {
                const char *name;
                size_t len;
                trim(s, equals, &name, &len);
                if (same_name(name, len, key)) {
                    *line = p;
                    *line_end = eol;
                    return 1;
                }
            }
        }
        p = eol;
    }
    return found;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *fallback,
                             char *buffer, int size, const char *file)
{
    size_t length = 0, n;
    const char *line, *line_end, *section_end, *value;
    char *text = read_file(file, &length);
    if (size <= 0)
        return 0;
    if (text && find_key(text, section, key, &line, &line_end, &section_end) && line) {
        trim(memchr(line, '=', (size_t)(line_end - line)) + 1, line_end, &value, &n);
    } else {
        value = fallback ? fallback : "";
        n = strlen(value);
    }
    if (n > (size_t)size - 1)
        n = (size_t)size - 1;
    memcpy(buffer, value, n);
    buffer[n] = '\0';
    free(text);
    return (int)n;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    size_t length = 0;
    const char *line, *line_end, *section_end;
    char *text = read_file(file, &length);
    char *path = unix_path(file);
    FILE *f = NULL;
    if (!text) {
        text = strdup("");
        length = 0;
    }
    if (find_key(text, section, key, &line, &line_end, &section_end)) {
        const char *at = line ? line : section_end;
        const char *rest = line ? line_end : section_end;
        /* A last line without its line ending gets one before the new key. */
        int newline = !line && at > text && at[-1] != '\n';
        f = fopen(path, "wb");
        if (f) {
            fwrite(text, 1, (size_t)(at - text), f);
            fprintf(f, "%s%s=%s\r\n", newline ? "\r\n" : "", key, value);
            fwrite(rest, 1, length - (size_t)(rest - text), f);
        }
    } else {
        f = fopen(path, "wb");
        if (f) {
            fwrite(text, 1, length, f);
            if (length > 0 && text[length - 1] != '\n')
                fputs("\r\n", f);
            fprintf(f, "[%s]\r\n%s=%s\r\n", section, key, value);
        }
    }
    free(path);
    free(text);
    if (!f)
        return 0;
    fclose(f);
    return 1;
}
