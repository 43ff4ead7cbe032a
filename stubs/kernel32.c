/*
 * Stand-in for the two INI functions of KERNEL32.DLL that Breakfirst calls
 * (GetPrivateProfileStringA, WritePrivateProfileStringA), for Mono off Windows.
 * Mono finds it through the dllmap in the program's .exe.config.
 *
 * The files are kept in Shift_JIS (CP932), the ANSI code page of a Japanese Windows;
 * Mono hands the strings over as UTF-8, so text is converted both ways.
 * Mono copies every String argument back after the call, reading as many bytes as the
 * string has characters, and throws on a cut multi-byte character: every input buffer
 * is therefore left as ASCII once it has been read.
 */
#include <ctype.h>
#include <errno.h>
#include <iconv.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* Converts len bytes between code pages; a character that does not convert becomes '?'. */
static char *convert(const char *to, const char *from, const char *in, size_t len)
{
    size_t room = len * 2 + 1, left = room - 1;
    char *out = malloc(room), *dst = out;
    char *src = (char *)in;
    iconv_t cd = iconv_open(to, from);
    if (cd == (iconv_t)-1) {
        memcpy(out, in, len);
        out[len] = '\0';
        return out;
    }
    while (len > 0 && iconv(cd, &src, &len, &dst, &left) == (size_t)-1) {
        if (errno == E2BIG) {
            size_t used = dst - out;
            room *= 2;
            out = realloc(out, room);
            dst = out + used;
            left = room - used - 1;
        } else if (left > 0) {
            *dst++ = '?';
            left--;
            src++;
            len--;
        }
    }
    iconv_close(cd);
    *dst = '\0';
    return out;
}

/* The file name with '\' as a directory separator. */
static char *unix_path(const char *name)
{
    char *path = strdup(name), *p;
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return path;
}

/* The whole file as UTF-8, or NULL when it cannot be read. */
static char *read_ini(const char *name)
{
    char *path = unix_path(name), *raw, *text;
    FILE *f = fopen(path, "rb");
    long size;
    free(path);
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    size = ftell(f);
    fseek(f, 0, SEEK_SET);
    raw = malloc(size + 1);
    size = (long)fread(raw, 1, size, f);
    fclose(f);
    text = convert("UTF-8", "CP932", raw, size);
    free(raw);
    return text;
}

/* Leaves a string argument as ASCII for Mono's copy back. */
static void blank(char *arg)
{
    if (arg)
        memset(arg, ' ', strlen(arg));
}

/* Points *start and *end at a line's text without surrounding blanks. */
static void trim(const char **start, const char **end)
{
    while (*start < *end && isspace((unsigned char)**start))
        (*start)++;
    while (*end > *start && isspace((unsigned char)(*end)[-1]))
        (*end)--;
}

/* Whether the text from start to end is name, without regard to ASCII case. */
static int same(const char *start, const char *end, const char *name)
{
    return (size_t)(end - start) == strlen(name) && strncasecmp(start, name, end - start) == 0;
}

/*
 * Finds the key in the section. Sets *key_line to the key's line (or NULL), *value and
 * *value_end to its value, and *section_end to the end of the section's last non-blank
 * line (NULL when the section is missing).
 */
static void find(const char *text, const char *section, const char *key, const char **key_line,
                 const char **value, const char **value_end, const char **section_end)
{
    const char *line = text;
    int inside = 0;
    *key_line = *value = *value_end = *section_end = NULL;
    while (*line) {
        const char *next = strchr(line, '\n');
        const char *start = line, *end;
        next = next ? next + 1 : line + strlen(line);
        end = next;
        trim(&start, &end);
        if (start < end && *start == '[') {
            const char *close = memchr(start, ']', end - start);
            const char *name = start + 1, *name_end = close ? close : end;
            trim(&name, &name_end);
            inside = same(name, name_end, section);
            if (inside)
                *section_end = end;
        } else if (inside && start < end) {
            const char *eq = memchr(start, '=', end - start);
            *section_end = end;
            if (eq && !*key_line) {
                const char *name_end = eq, *val = eq + 1, *val_end = end;
                trim(&start, &name_end);
                trim(&val, &val_end);
                if (same(start, name_end, key)) {
                    *key_line = line;
                    *value = val;
                    *value_end = val_end;
                }
            }
        }
        line = next;
    }
}

int GetPrivateProfileStringA(char *app, char *key, char *def, char *ret, int size, char *file)
{
    char *text = file ? read_ini(file) : NULL;
    const char *value = def ? def : "", *value_end = value + strlen(value);
    const char *key_line, *v, *v_end, *section_end;
    int len;
    if (text && app && key) {
        find(text, app, key, &key_line, &v, &v_end, &section_end);
        if (key_line) {
            value = v;
            value_end = v_end;
        }
    }
    len = (int)(value_end - value);
    if (size <= 0) {
        len = 0;
    } else {
        if (len > size - 1)
            len = size - 1;
        while (len > 0 && ((unsigned char)value[len] & 0xC0) == 0x80)
            len--; /* never cut inside a UTF-8 character */
        memmove(ret, value, len);
        ret[len] = '\0';
    }
    free(text);
    blank(app);
    blank(key);
    blank(def);
    blank(file);
    return len;
}

int WritePrivateProfileStringA(char *app, char *key, char *value, char *file)
{
    char *text, *path, *out, *encoded;
    const char *key_line, *v, *v_end, *section_end, *val;
    size_t size;
    FILE *f;
    if (!app || !key || !file)
        return 0;
    text = read_ini(file);
    if (!text)
        text = strdup("");
    find(text, app, key, &key_line, &v, &v_end, &section_end);
    val = value ? value : "";
    size = strlen(text) + strlen(app) + strlen(key) + strlen(val) + 16;
    out = malloc(size);
    if (key_line) {
        /* the key's value is replaced, the rest of its line kept */
        const char *eq = strchr(key_line, '=');
        snprintf(out, size, "%.*s%s%s", (int)(eq + 1 - text), text, val, v_end);
    } else if (section_end) {
        /* a missing key goes after the last line of its section */
        snprintf(out, size, "%.*s\r\n%s=%s%s", (int)(section_end - text), text, key, val,
                 section_end);
    } else {
        /* a missing section goes at the end of the file */
        size_t n = strlen(text);
        const char *sep = (n > 0 && text[n - 1] != '\n') ? "\r\n" : "";
        snprintf(out, size, "%s%s[%s]\r\n%s=%s\r\n", text, sep, app, key, val);
    }
    encoded = convert("CP932", "UTF-8", out, strlen(out));
    path = unix_path(file);
    f = fopen(path, "wb");
    if (f) {
        fwrite(encoded, 1, strlen(encoded), f);
        fclose(f);
    }
    free(path);
    free(encoded);
    free(out);
    free(text);
    blank(app);
    blank(key);
    blank(value);
    blank(file);
    return f != NULL;
}
