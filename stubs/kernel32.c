/* Stand-in for the Windows kernel32 calls that RoomDim declares (ModulINIPublic, ModulAPIPublic):
   GetPrivateProfileStringW, WritePrivateProfileStringW and Sleep, built into libkernel32.so
   for Mono. Mono hands the strings over as UTF-8; a file that begins with the UTF-16LE
   byte-order mark is read and written as UTF-16LE, any other as UTF-8. Mono copies each string
   argument back after the call, as many bytes as the string has characters, and throws on a
   partial UTF-8 character; so GetPrivateProfileStringW blanks lpDefault (the caller's own copy)
   once it has been used, and a non-ASCII default no longer loses the value read. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sched.h>
#include <unistd.h>

typedef struct { char *text; size_t len; int utf16; } IniFile;

static void put_utf8(char **out, unsigned long c)
{
    char *p = *out;
    if (c < 0x80) *p++ = (char)c;
    else if (c < 0x800) { *p++ = 0xC0 | (c >> 6); *p++ = 0x80 | (c & 0x3F); }
    else if (c < 0x10000) { *p++ = 0xE0 | (c >> 12); *p++ = 0x80 | ((c >> 6) & 0x3F); *p++ = 0x80 | (c & 0x3F); }
    else { *p++ = 0xF0 | (c >> 18); *p++ = 0x80 | ((c >> 12) & 0x3F); *p++ = 0x80 | ((c >> 6) & 0x3F); *p++ = 0x80 | (c & 0x3F); }
    *out = p;
}

/* Reads the file as UTF-8 text; returns 0 when it cannot be opened. */
static int read_ini(const char *path, IniFile *f)
{
    FILE *fp = fopen(path, "rb");
    if (!fp) return 0;
    fseek(fp, 0, SEEK_END);
    long n = ftell(fp);
    fseek(fp, 0, SEEK_SET);
    unsigned char *raw = malloc(n + 1);
    n = (long)fread(raw, 1, n, fp);
    fclose(fp);
    f->utf16 = n >= 2 && raw[0] == 0xFF && raw[1] == 0xFE;
    if (!f->utf16) { raw[n] = 0; f->text = (char *)raw; f->len = n; return 1; }
    char *out = malloc(n * 2 + 1), *p = out;
    for (long i = 2; i + 1 < n; i += 2) {
        unsigned long c = raw[i] | (raw[i + 1] << 8);
        if (c >= 0xD800 && c < 0xDC00 && i + 3 < n) {
            unsigned long lo = raw[i + 2] | (raw[i + 3] << 8);
            if (lo >= 0xDC00 && lo < 0xE000) { c = 0x10000 + ((c - 0xD800) << 10) + (lo - 0xDC00); i += 2; }
        }
        put_utf8(&p, c);
    }
    *p = 0;
    free(raw);
    f->text = out;
    f->len = p - out;
    return 1;
}

static int write_ini(const char *path, const char *text, int utf16)
{
    FILE *fp = fopen(path, "wb");
    if (!fp) return 0;
    if (!utf16) fputs(text, fp);
    else {
        fputc(0xFF, fp); fputc(0xFE, fp);
        const unsigned char *s = (const unsigned char *)text;
        while (*s) {
            unsigned long c = *s;
            int more = c < 0x80 ? 0 : c < 0xE0 ? 1 : c < 0xF0 ? 2 : 3;
            if (more) c &= 0x3F >> more;
            for (s++; more-- > 0 && *s; s++) c = (c << 6) | (*s & 0x3F);
            if (c >= 0x10000) {
                c -= 0x10000;
                unsigned long hi = 0xD800 + (c >> 10), lo = 0xDC00 + (c & 0x3FF);
                fputc(hi & 0xFF, fp); fputc(hi >> 8, fp); c = lo;
            }
            fputc(c & 0xFF, fp); fputc(c >> 8, fp);
        }
    }
    fclose(fp);
    return 1;
}

/* Start and end of [from, to) without surrounding blanks. */
static void trim(const char **from, const char **to)
{
    while (*from < *to && strchr(" \t\r", **from)) (*from)++;
    while (*to > *from && strchr(" \t\r", (*to)[-1])) (*to)--;
}

static int same(const char *from, const char *to, const char *name)
{
    return (size_t)(to - from) == strlen(name) && strncasecmp(from, name, to - from) == 0;
}

/* Finds the key in the section. Sets *line to the start of the key's line (or NULL), *section_end
   to where a new key of the section goes (or NULL when the section is missing), and the value. */
static void find_key(const char *text, const char *section, const char *key, const char **line,
                     const char **section_end, const char **value, const char **value_end)
{
    int inside = 0;
    *line = *section_end = NULL;
    for (const char *p = text; *p; ) {
        const char *eol = strchr(p, '\n'), *next = eol ? eol + 1 : p + strlen(p);
        const char *from = p, *to = eol ? eol : next;
        trim(&from, &to);
        if (from < to && *from == '[') {
            if (inside) return;
            const char *close = memchr(from, ']', to - from);
            if (close) { from++; trim(&from, &close); inside = same(from, close, section); }
            if (inside) *section_end = next;
        } else if (inside) {
            const char *eq = from < to ? memchr(from, '=', to - from) : NULL;
            if (from < to) *section_end = next;
            if (eq) {
                const char *kend = eq;
                trim(&from, &kend);
                if (same(from, kend, key)) {
                    *value = eq + 1; *value_end = to;
                    trim(value, value_end);
                    *line = p;
                    return;
                }
            }
        }
        p = next;
    }
}

int GetPrivateProfileStringW(const char *section, const char *key, const char *def, char *buf, int size, const char *path)
{
    IniFile f = { NULL, 0, 0 };
    const char *value = def ? def : "", *value_end = value + strlen(value), *line = NULL, *end;
    if (size <= 0) return 0;
    if (section && key && read_ini(path, &f)) find_key(f.text, section, key, &line, &end, &value, &value_end);
    int chars = 0;
    const char *p = value;
    /* Whole characters only, at most size - 1 UTF-16 units and no more bytes than the buffer holds. */
    while (p < value_end) {
        const char *q = p + 1;
        int units = (unsigned char)*p >= 0xF0 ? 2 : 1;
        while (q < value_end && (*q & 0xC0) == 0x80) q++;
        if (chars + units > size - 1 || q - value > size - 1) break;
        p = q;
        chars += units;
    }
    memcpy(buf, value, p - value);
    buf[p - value] = 0;
    if (def) memset((char *)def, ' ', strlen(def));
    free(f.text);
    return chars;
}

int WritePrivateProfileStringW(const char *section, const char *key, const char *value, const char *path)
{
    IniFile f = { NULL, 0, 0 };
    const char *line, *end, *v, *v_end;
    if (!section || !key || !value) return 0;
    if (!read_ini(path, &f)) { f.text = calloc(1, 1); }
    find_key(f.text, section, key, &line, &end, &v, &v_end);
    size_t size = f.len + strlen(section) + strlen(key) + strlen(value) + 16;
    char *out = malloc(size);
    if (line) {
        const char *eol = strchr(line, '\n');
        snprintf(out, size, "%.*s%s=%s\r\n%s", (int)(line - f.text), f.text, key, value, eol ? eol + 1 : "");
    } else if (end) {
        int cut = (int)(end - f.text);
        snprintf(out, size, "%.*s%s%s=%s\r\n%s", cut, f.text, cut && end[-1] != '\n' ? "\r\n" : "", key, value, end);
    } else {
        snprintf(out, size, "%s%s[%s]\r\n%s=%s\r\n", f.text, f.len && f.text[f.len - 1] != '\n' ? "\r\n" : "", section, key, value);
    }
    int ok = write_ini(path, out, f.utf16);
    free(out);
    free(f.text);
    return ok;
}

void Sleep(int milliseconds)
{
    if (milliseconds <= 0) sched_yield();
    else usleep(milliseconds * 1000L);
}
