/* Stand-in for the two kernel32 INI calls that recordii.vb declares (Windows only), built into
 * libkernel32.so beside OneClickb2b.exe so that Mono's P/Invoke of "kernel32" finds it.
 * GetPrivateProfileStringA reads the value of a key in a section, or copies the default;
 * WritePrivateProfileStringA writes or replaces a key, adding the section or the file. */
#include <ctype.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>

#define MAX_LINES 4096
#define LINE_LEN 1024

static char lines[MAX_LINES][LINE_LEN];

/* Reads the file into lines (without line ends); returns the count, or -1 when it can't be opened. */
static int read_lines(const char *path)
{
    FILE *f = fopen(path, "rb");
    int n = 0;
    if (!f)
        return -1;
    while (n < MAX_LINES && fgets(lines[n], LINE_LEN, f)) {
        lines[n][strcspn(lines[n], "\r\n")] = '\0';
        n++;
    }
    fclose(f);
    return n;
}

/* Windows paths arrive with backslashes. */
static void unix_path(const char *in, char *out, size_t size)
{
    size_t i;
    for (i = 0; in[i] && i < size - 1; i++)
        out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = '\0';
}

static const char *skip_space(const char *s)
{
    while (*s == ' ' || *s == '\t')
        s++;
    return s;
}

/* Is the line "[section]"? */
static int is_section(const char *line, const char *section)
{
    const char *s = skip_space(line);
    size_t len = strlen(section);
    return *s == '[' && strncasecmp(s + 1, section, len) == 0 && s[1 + len] == ']';
}

/* If the line is "key=value", returns the value, else NULL. */
static const char *key_value(const char *line, const char *key)
{
    const char *s = skip_space(line);
    size_t len = strlen(key);
    if (strncasecmp(s, key, len) != 0)
        return NULL;
    s = skip_space(s + len);
    return *s == '=' ? skip_space(s + 1) : NULL;
}

/* Finds the key in the section: its line index, or -1. *end gets the index after the section's last line, or -1 with no section. */
static int find_key(int n, const char *section, const char *key, int *end)
{
    int i, in_section = 0;
    *end = -1;
    for (i = 0; i < n; i++) {
        if (skip_space(lines[i])[0] == '[') {
            if (in_section)
                return -1;
            in_section = is_section(lines[i], section);
        } else if (in_section && key_value(lines[i], key)) {
            return i;
        }
        if (in_section && lines[i][0] != '\0')
            *end = i + 1;
    }
    return -1;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *returned, int size, const char *file)
{
    char path[LINE_LEN];
    const char *value = def;
    int end, n, k, len;
    if (size <= 0)
        return 0;
    unix_path(file, path, sizeof path);
    n = read_lines(path);
    k = find_key(n, section, key, &end);
    if (k >= 0)
        value = key_value(lines[k], key);
    len = (int)strlen(value);
    while (len > 0 && isspace((unsigned char)value[len - 1]))
        len--;
    if (len > size - 1)
        len = size - 1;
    memcpy(returned, value, len);
    returned[len] = '\0';
    return len;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char path[LINE_LEN];
    FILE *f;
    int i, end, k, n, at;
    unix_path(file, path, sizeof path);
    n = read_lines(path);
    k = find_key(n, section, key, &end);
    at = k >= 0 ? k : end; /* where the key line goes: in place of the old one, else after its section */
    f = fopen(path, "wb");
    if (!f)
        return 0;
    for (i = 0; i < n; i++) {
        if (i == at)
            fprintf(f, "%s=%s\r\n", key, value);
        if (i != k)
            fprintf(f, "%s\r\n", lines[i]);
    }
    if (end < 0)
        fprintf(f, "[%s]\r\n", section);
    if (at < 0 || at >= n)
        fprintf(f, "%s=%s\r\n", key, value);
    return fclose(f) == 0;
}
