/*
 * Stand-in for the INI profile functions of Windows' kernel32.dll, which this host lacks.
 * Mono resolves the parts' `Declare ... Lib "kernel32"` to libkernel32.so beside the .exe,
 * built from this file by the build. Only the two functions that the suite calls are here:
 * GetPrivateProfileString (the Auto declare, UTF-8 strings under Mono) and
 * WritePrivateProfileStringA. File names are taken as they are, like Mono's own file calls;
 * section and key names match regardless of case, as on Windows.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

/* Whole file as text, or NULL when it can't be read. */
static char *read_file(const char *name, long *len)
{
    FILE *f = fopen(name, "rb");
    char *text;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    *len = ftell(f);
    fseek(f, 0, SEEK_SET);
    text = malloc(*len + 1);
    *len = (long)fread(text, 1, *len, f);
    text[*len] = 0;
    fclose(f);
    return text;
}

/* The trimmed span [*s, *e) of the line [s, e). */
static void trim(const char **s, const char **e)
{
    while (*s < *e && isspace((unsigned char)**s)) (*s)++;
    while (*e > *s && isspace((unsigned char)(*e)[-1])) (*e)--;
}

static int same_name(const char *s, const char *e, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(e - s) == n && strncasecmp(s, name, n) == 0;
}

/* The parts of one INI line: a section header's name, or a key and its value. */
typedef struct {
    const char *start, *end, *next;   /* the line, its end before the line break, the next line */
    int is_section;
    const char *name, *name_end, *value, *value_end;
} line_t;

static void parse_line(const char *p, line_t *l)
{
    const char *eq;
    l->start = p;
    l->end = p + strcspn(p, "\r\n");
    l->next = l->end;
    if (*l->next == '\r') l->next++;
    if (*l->next == '\n') l->next++;
    l->name = l->start; l->name_end = l->end;
    trim(&l->name, &l->name_end);
    l->is_section = l->name < l->name_end && *l->name == '[';
    l->value = l->value_end = NULL;
    if (l->is_section) {
        const char *close = memchr(l->name, ']', l->name_end - l->name);
        l->name++;
        l->name_end = close ? close : l->name_end;
        trim(&l->name, &l->name_end);
        return;
    }
    eq = memchr(l->name, '=', l->name_end - l->name);
    if (!eq) { l->name_end = l->name; return; }
    l->value = eq + 1; l->value_end = l->end;
    l->name_end = eq;
    trim(&l->name, &l->name_end);
    trim(&l->value, &l->value_end);
}

/* Finds key in section: the key's line, and the end of the section (where a new key goes). */
static int find_key(const char *text, const char *app, const char *key, line_t *found,
                    const char **section_end, int *section_found)
{
    line_t l;
    int in_section = 0;
    const char *p = text;
    *section_found = 0;
    *section_end = NULL;
    while (*p) {
        parse_line(p, &l);
        if (l.is_section) {
            in_section = same_name(l.name, l.name_end, app);
            if (in_section) { *section_found = 1; *section_end = l.next; }
        } else if (in_section) {
            if (l.name < l.name_end) *section_end = l.next;
            if (key && l.value && same_name(l.name, l.name_end, key)) { *found = l; return 1; }
        }
        p = l.next;
    }
    return 0;
}

unsigned int GetPrivateProfileString(const char *app, const char *key, const char *def,
                                     char *buf, unsigned int size, const char *file)
{
    long len;
    char *text;
    line_t l;
    const char *s, *e, *section_end;
    int section_found;
    size_t n;

    if (!buf || size == 0) return 0;
    if (!def) def = "";
    s = def; e = def + strlen(def);
    while (e > s && isspace((unsigned char)e[-1])) e--;
    text = (app && key) ? read_file(file, &len) : NULL;
    if (text && find_key(text, app, key, &l, &section_end, &section_found)) {
        s = l.value; e = l.value_end;
    }
    n = (size_t)(e - s);
    if (n > size - 1) n = size - 1;
    memcpy(buf, s, n);
    buf[n] = 0;
    free(text);
    return (unsigned int)n;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value,
                               const char *file)
{
    long len = 0;
    char *text, *out;
    line_t l;
    const char *section_end, *cut_from, *cut_to;
    int section_found;
    FILE *f;
    size_t cap;

    if (!app || !key) return 0;
    text = read_file(file, &len);
    if (!text) { text = calloc(1, 1); len = 0; }
    cap = len + strlen(app) + strlen(key) + (value ? strlen(value) : 0) + 16;
    out = malloc(cap);
    out[0] = 0;
    if (find_key(text, app, key, &l, &section_end, &section_found)) {
        /* Replace the key's line (or drop it when the value is NULL). */
        cut_from = l.start; cut_to = l.next;
    } else {
        cut_from = cut_to = section_found ? section_end : text + len;
    }
    strncat(out, text, cut_from - text);
    if (value) {
        if (cut_from == cut_to && cut_from > text && cut_from[-1] != '\n') strcat(out, "\r\n");
        if (!section_found)
            sprintf(out + strlen(out), "[%s]\r\n", app);
        sprintf(out + strlen(out), "%s=%s\r\n", key, value);
    }
    strcat(out, cut_to);
    f = fopen(file, "wb");
    if (f) {
        fwrite(out, 1, strlen(out), f);
        fclose(f);
    }
    free(out);
    free(text);
    return f != NULL;
}
