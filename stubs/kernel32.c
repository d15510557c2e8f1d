/* Stand-in for the three kernel32 functions the programs call (mdlOptionCommon.vb):
   GetPrivateProfileString / WritePrivateProfileString on INI files and GetShortPathName.
   Built by gcc as libkernel32.so beside each exe; strings arrive as UTF-8. Windows paths
   ("\" separators) are read with "/" as on this machine. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static void unix_path(const char *in, char *out, size_t n)
{
    size_t i;
    for (i = 0; in[i] && i + 1 < n; i++) out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t') s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == '\n' || e[-1] == '\r' || e[-1] == ' ' || e[-1] == '\t')) *--e = 0;
    return s;
}

/* Looks for [section] key=value; copies the value (or the default) into buf. */
unsigned int GetPrivateProfileString(const char *section, const char *key, const char *def,
                                     char *buf, unsigned int size, const char *file)
{
    char path[4096], line[4096], *p, *eq;
    const char *val = def ? def : "";
    int in = 0;
    FILE *f;
    if (size == 0) return 0;
    unix_path(file, path, sizeof path);
    f = fopen(path, "r");
    while (f && fgets(line, sizeof line, f)) {
        p = trim(line);
        if (*p == '[') { in = strchr(p, ']') && !strncmp(p + 1, section, strchr(p, ']') - p - 1) && strlen(section) == (size_t)(strchr(p, ']') - p - 1); continue; }
        if (in && (eq = strchr(p, '=')) != NULL) {
            *eq = 0;
            if (!strcmp(trim(p), key)) { val = trim(eq + 1); break; }
        }
    }
    strncpy(buf, val, size - 1);
    buf[size - 1] = 0;
    if (f) fclose(f);
    return strlen(buf);
}

/* Sets key=value in [section], adding the section or key when absent. */
unsigned int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char path[4096], line[4096], copy[4096], *out = NULL, *p, *eq;
    size_t len = 0;
    int in = 0, done = 0;
    FILE *f, *m = open_memstream(&out, &len);
    unix_path(file, path, sizeof path);
    f = fopen(path, "r");
    while (f && fgets(line, sizeof line, f)) {
        strcpy(copy, line);
        p = trim(copy);
        if (*p == '[') {
            if (in && !done) { fprintf(m, "%s=%s\r\n", key, value); done = 1; }
            in = strchr(p, ']') && (size_t)(strchr(p, ']') - p - 1) == strlen(section) && !strncmp(p + 1, section, strlen(section));
        } else if (in && !done && (eq = strchr(p, '=')) != NULL) {
            *eq = 0;
            if (!strcmp(trim(p), key)) { fprintf(m, "%s=%s\r\n", key, value); done = 1; continue; }
        }
        fputs(line, m);
    }
    if (f) fclose(f);
    if (!done && !in) fprintf(m, "[%s]\r\n", section);
    if (!done) fprintf(m, "%s=%s\r\n", key, value);
    fclose(m);
    f = fopen(path, "w");
    if (!f) { free(out); return 0; }
    fwrite(out, 1, len, f);
    fclose(f);
    free(out);
    return 1;
}

/* There are no 8.3 names here: the path comes back as it is, or the size it needs. */
unsigned int GetShortPathName(const char *path, char *buf, unsigned int size)
{
    size_t n = strlen(path);
    if (n + 1 > size) return n + 1;
    memcpy(buf, path, n + 1);
    return n;
}
