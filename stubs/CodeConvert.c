/* Stand-in for CodeConvert.dll, the text-encoding library of F_GetFileEncodeNo / F_CodeConvert
   (mdlOptionCommon.vb): ShareExclusive, GetEncodingType2, CvtSjis2UnicodeFile, CvtUnicode2SjisFile.
   Built by gcc as CodeConvert.dll beside each exe; strings arrive as UTF-8, Boolean is a 4-byte int.
   "Sjis"/ANSI is the machine's ANSI code page, UTF-8 without BOM here; "Unicode" is UTF-16LE with BOM.
   Windows paths ("\" separators) are read with "/". */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static int share_flag;

static void unix_path(const char *in, char *out, size_t n)
{
    size_t i;
    for (i = 0; in[i] && i + 1 < n; i++) out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

/* Reads the whole file; NULL when it cannot be read. */
static unsigned char *load(const char *file, size_t *len)
{
    char path[4096];
    unsigned char *b;
    long n;
    FILE *f;
    unix_path(file, path, sizeof path);
    if (!(f = fopen(path, "rb"))) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    rewind(f);
    b = malloc(n + 1);
    *len = fread(b, 1, n, f);
    fclose(f);
    return b;
}

/* Length of the valid UTF-8 sequence at b (0 when invalid). */
static int utf8_len(const unsigned char *b, size_t left)
{
    int n = b[0] < 0x80 ? 1 : (b[0] & 0xE0) == 0xC0 ? 2 : (b[0] & 0xF0) == 0xE0 ? 3 : (b[0] & 0xF8) == 0xF0 ? 4 : 0, i;
    if (!n || (size_t)n > left) return 0;
    for (i = 1; i < n; i++) if ((b[i] & 0xC0) != 0x80) return 0;
    return n;
}

/* Decodes by BOM (UTF-16LE, UTF-16BE, UTF-8; none = UTF-8), writes UTF-16LE with BOM (to16) or UTF-8. */
static int convert(const char *from, const char *to, int to16)
{
    char path[4096];
    size_t len, i = 0;
    unsigned char *b = load(from, &len);
    unsigned int c;
    int be = 0, u16 = 0, n;
    FILE *f;
    if (!b) return 0;
    unix_path(to, path, sizeof path);
    if (!(f = fopen(path, "wb"))) { free(b); return 0; }
    if (len >= 2 && (b[0] == 0xFF && b[1] == 0xFE)) u16 = 1, i = 2;
    else if (len >= 2 && (b[0] == 0xFE && b[1] == 0xFF)) u16 = be = 1, i = 2;
    else if (len >= 3 && !memcmp(b, "\xEF\xBB\xBF", 3)) i = 3;
    if (to16) fputs("\xFF\xFE", f);
    while (i < len) {
        if (u16) {
            if (i + 1 >= len) break;
            c = be ? b[i] << 8 | b[i + 1] : b[i + 1] << 8 | b[i];
            i += 2;
            if (c >= 0xD800 && c < 0xDC00 && i + 1 < len) {
                unsigned int d = be ? b[i] << 8 | b[i + 1] : b[i + 1] << 8 | b[i];
                c = 0x10000 + ((c - 0xD800) << 10) + (d - 0xDC00);
                i += 2;
            }
        } else {
            n = utf8_len(b + i, len - i);
            if (!n) { c = 0xFFFD; n = 1; }
            else if (n == 1) c = b[i];
            else { int k; c = b[i] & (0x7F >> n); for (k = 1; k < n; k++) c = c << 6 | (b[i + k] & 0x3F); }
            i += n;
        }
        if (to16) {
            if (c >= 0x10000) { unsigned int h = 0xD800 + ((c - 0x10000) >> 10); fputc(h & 0xFF, f); fputc(h >> 8, f); c = 0xDC00 + (c & 0x3FF); }
            fputc(c & 0xFF, f); fputc(c >> 8, f);
        } else if (c < 0x80) fputc(c, f);
        else if (c < 0x800) { fputc(0xC0 | c >> 6, f); fputc(0x80 | (c & 0x3F), f); }
        else if (c < 0x10000) { fputc(0xE0 | c >> 12, f); fputc(0x80 | (c >> 6 & 0x3F), f); fputc(0x80 | (c & 0x3F), f); }
        else { fputc(0xF0 | c >> 18, f); fputc(0x80 | (c >> 12 & 0x3F), f); fputc(0x80 | (c >> 6 & 0x3F), f); fputc(0x80 | (c & 0x3F), f); }
    }
    free(b);
    return fclose(f) == 0;
}

/* There are no share modes on this machine: the flag is only kept. */
void ShareExclusive(int flag)
{
    share_flag = flag;
}

/* 0 cannot read, 2 ANSI (ASCII only, not UTF-8, or UTF-8 with BOM: ANSI is UTF-8 here, and the program's
   own files written as ANSI get a BOM), 3 UTF-16LE BOM, 4 UTF-16BE BOM,
   6 UTF-8 without BOM (the caller re-checks this one against ANSI). */
int GetEncodingType2(const char *file)
{
    size_t len, i;
    unsigned char *b = load(file, &len);
    int r = 2, n, wide = 0;
    if (!b) return 0;
    if (len >= 2 && b[0] == 0xFF && b[1] == 0xFE) r = 3;
    else if (len >= 2 && b[0] == 0xFE && b[1] == 0xFF) r = 4;
    else if (len < 3 || memcmp(b, "\xEF\xBB\xBF", 3)) {
        for (i = 0; i < len; i += n) {
            if (!(n = utf8_len(b + i, len - i))) break;
            if (n > 1) wide = 1;
        }
        if (i >= len && wide) r = 6;
    }
    free(b);
    return r;
}

int CvtSjis2UnicodeFile(const char *sjisFile, const char *unicodeFile)
{
    return convert(sjisFile, unicodeFile, 1);
}

int CvtUnicode2SjisFile(const char *unicodeFile, const char *sjisFile)
{
    return convert(unicodeFile, sjisFile, 0);
}
