/* Stand-in for the one call of Windows' kernel32 that HotConnect makes: GetPrivateProfileStringA,
   which reads a value from an INI file. Sections and keys are matched without regard to case,
   spaces around names and values are dropped, and a value in quotes loses them. */
#include <ctype.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

static int copy_out(const char *value, char *out, int size)
{
    int n = (int)strlen(value);
    if (size <= 0) return 0;
    if (n > size - 1) n = size - 1;
    memcpy(out, value, n);
    out[n] = 0;
    return n;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *out, int size, const char *file)
{
    char path[4096], line[4096], *p, *eq, *v;
    int in_section = 0;
    FILE *f;
    size_t i;
    snprintf(path, sizeof path, "%s", file ? file : "");
    for (i = 0; path[i]; i++) if (path[i] == '\\') path[i] = '/';
    f = fopen(path, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            p = trim(line);
            if (*p == '[') {
                char *end = strchr(p, ']');
                if (end) *end = 0;
                in_section = strcasecmp(trim(p + 1), section) == 0;
            } else if (in_section && (eq = strchr(p, '='))) {
                *eq = 0;
                if (strcasecmp(trim(p), key) == 0) {
                    v = trim(eq + 1);
                    if (strlen(v) >= 2 && (*v == '"' || *v == '\'') && v[strlen(v) - 1] == *v) {
                        v[strlen(v) - 1] = 0;
                        v++;
                    }
                    fclose(f);
                    return copy_out(v, out, size);
                }
            }
        }
        fclose(f);
    }
    return copy_out(def ? def : "", out, size);
}
