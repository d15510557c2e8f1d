/* Stand-in for MorXmlApi.dll, the document program's library: GetStyFromDocument (F_GetStyleFile,
   mdlOptionCommon.vb). A document or template (.mcd/.mct) is taken as XML text whose <style> element
   holds its style part in the style-file form style.pl reads (README.md); that text is written out as
   the style file. Built by gcc as MorXmlApi.dll beside each exe; strings arrive as UTF-8, Boolean is
   a 4-byte int. Windows paths ("\" separators) are read with "/". */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static void unix_path(const char *in, char *out, size_t n)
{
    size_t i;
    for (i = 0; in[i] && i + 1 < n; i++) out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

/* Writes the text of the document's first <style> element to the style file; False when the
   document cannot be read, has no <style> element, or the style file cannot be written. */
int GetStyFromDocument(const char *pDocPath, const char *pStyPath)
{
    char path[4096], *b, *s, *e;
    long n;
    int ok = 0;
    FILE *f;
    unix_path(pDocPath, path, sizeof path);
    if (!(f = fopen(path, "rb"))) return 0;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    rewind(f);
    b = malloc(n + 1);
    b[fread(b, 1, n, f)] = 0;
    fclose(f);
    if ((s = strstr(b, "<style>")) && (e = strstr(s += 7, "</style>"))) {
        if (*s == '\r') s++;
        if (*s == '\n') s++;
        unix_path(pStyPath, path, sizeof path);
        if ((f = fopen(path, "wb"))) {
            fwrite(s, 1, e - s, f);
            ok = fclose(f) == 0;
        }
    }
    free(b);
    return ok;
}
