/* Stand-in for the archive client's toolkit (dwtk). A cabinet is an ADF file (INI) in the folder
   that DWTK_ARCHIVES names, else the working folder:
     [DN31]   displayname=, guid=
     [FIELDS] count=, then 1=Name,Number ...
     [DOCS]   count=, then 1=Number,value,Number,value ...   (a comma inside a value is "\,")
   Search strings are "Number,value," per criterion, two values (from, to) for numbers 64 to 127.
   A document matches when every criterion matches, without regard to case, "%" standing for any
   run of characters and "_" for one. What the client would show is printed to standard output
   and, when DWTK_LOG names a file, appended there. A negative status is an error. */
#include <ctype.h>
#include <dirent.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

int GetPrivateProfileStringA(const char *, const char *, const char *, char *, int, const char *);

enum { E_SESSION = -1, E_CABINET = -2, E_NOT_OPEN = -3, E_RESULT = -4, E_INDEX = -5,
       E_BUFFER = -6, E_NOT_RUNNING = -7 };
#define MAX_SESSIONS 16
#define MAX_OPEN 8
#define MAX_RESULTS 64
#define MAX_DOCS 1024
#define LEN 4096

static int running;
static struct { int used; int open_count; char open[MAX_OPEN][LEN]; } sessions[MAX_SESSIONS];
static struct { int used, session, count; char adf[LEN]; int docs[MAX_DOCS]; } results[MAX_RESULTS];

static void say(const char *fmt, ...)
{
    va_list ap;
    const char *log = getenv("DWTK_LOG");
    va_start(ap, fmt);
    vprintf(fmt, ap);
    va_end(ap);
    fflush(stdout);
    if (log && *log) {
        FILE *f = fopen(log, "a");
        if (f) {
            va_start(ap, fmt);
            vfprintf(f, fmt, ap);
            va_end(ap);
            fclose(f);
        }
    }
}

static void slashes(char *dst, const char *src)
{
    snprintf(dst, LEN, "%s", src ? src : "");
    for (; *dst; dst++) if (*dst == '\\') *dst = '/';
}

static const char *folder(void)
{
    const char *d = getenv("DWTK_ARCHIVES");
    return d && *d ? d : ".";
}

static void ini(const char *file, const char *section, const char *key, char *out)
{
    GetPrivateProfileStringA(section, key, "", out, LEN, file);
}

static int session_ok(int s)
{
    return s >= 1 && s <= MAX_SESSIONS && sessions[s - 1].used;
}

/* Splits "a,b\,c," into unescaped items; returns their number. */
static int split(const char *s, char items[][LEN], int max)
{
    int n = 0, k = 0;
    for (; *s && n < max; s++) {
        if (*s == '\\' && s[1] == ',') { if (k < LEN - 1) items[n][k++] = ','; s++; }
        else if (*s == ',') { items[n][k] = 0; n++; k = 0; }
        else if (k < LEN - 1) items[n][k++] = *s;
    }
    if (n < max && k > 0) { items[n][k] = 0; n++; }
    return n;
}

static int like(const char *p, const char *v)
{
    if (!*p) return !*v;
    if (*p == '%') return like(p + 1, v) || (*v && like(p, v + 1));
    if (!*v) return 0;
    if (*p == '_' || tolower((unsigned char)*p) == tolower((unsigned char)*v)) return like(p + 1, v + 1);
    return 0;
}

static int compare(const char *a, const char *b)
{
    char *ea, *eb;
    double x = strtod(a, &ea), y = strtod(b, &eb);
    if (*a && *b && !*ea && !*eb) return (x > y) - (x < y);
    return strcasecmp(a, b);
}

static char items[2][256][LEN];

static int matches(const char *doc, const char *search)
{
    int nd = split(doc, items[0], 256), ns = split(search, items[1], 256), i = 0, j;
    while (i < ns) {
        int field = atoi(items[1][i]);
        const char *from = i + 1 < ns ? items[1][i + 1] : "", *to = from, *value = "";
        i += 2;
        if (field >= 64 && field <= 127) { to = i < ns ? items[1][i] : ""; i++; }
        for (j = 0; j + 1 < nd; j += 2)
            if (atoi(items[0][j]) == field) { value = items[0][j + 1]; break; }
        if (strcmp(from, to) == 0 ? !like(from, value) : compare(from, value) > 0 || compare(value, to) > 0)
            return 0;
    }
    return 1;
}

static void show(const char *what, const char *adf, int number)
{
    char name[LEN], key[16], doc[LEN], line[LEN] = "";
    int n, j;
    ini(adf, "DN31", "displayname", name);
    snprintf(key, sizeof key, "%d", number);
    ini(adf, "DOCS", key, doc);
    n = split(doc, items[0], 256);
    for (j = 0; j + 1 < n; j += 2)
        snprintf(line + strlen(line), LEN - strlen(line), "%s%s=%s", j ? "," : "", items[0][j], items[0][j + 1]);
    say("dwtk: %s: %s document %d: %s\n", what, name, number, line);
}

int DWTKGetSessionHandle(int flags, int *session)
{
    int i;
    (void)flags;
    for (i = 0; i < MAX_SESSIONS; i++)
        if (!sessions[i].used) {
            sessions[i].used = 1;
            sessions[i].open_count = 0;
            *session = i + 1;
            return 0;
        }
    return E_SESSION;
}

int DWTKFreeSessionHandle(int s)
{
    int i;
    if (!session_ok(s)) return E_SESSION;
    for (i = 0; i < MAX_RESULTS; i++) if (results[i].session == s) results[i].used = 0;
    sessions[s - 1].used = 0;
    return 0;
}

int DWTKIsDocuWareRunning(int s, int *result)
{
    if (!session_ok(s)) return E_SESSION;
    *result = running;
    return 0;
}

int DWTKIsDW4Running(int s, int *result)
{
    return DWTKIsDocuWareRunning(s, result);
}

int DWTKStartDocuWareEx(int s, const char *user, const char *password, int timeout, int mode)
{
    (void)user; (void)password; (void)timeout; (void)mode;
    if (!session_ok(s)) return E_SESSION;
    running = 1;
    return 0;
}

int DWTKEndDocuWare(int s)
{
    (void)s;
    running = 0;
    return 0;
}

int DWTKEndArchiveOperation(int s)
{
    if (!session_ok(s)) return E_SESSION;
    sessions[s - 1].open_count = 0;
    return 0;
}

static int check(int s)
{
    if (!session_ok(s)) return E_SESSION;
    return running ? 0 : E_NOT_RUNNING;
}

static int names(const void *a, const void *b)
{
    return strcmp(*(char *const *)a, *(char *const *)b);
}

/* Lists the ADF files of the archive folder, sorted; returns their number. */
static int cabinets(char **files, int max)
{
    DIR *d = opendir(folder());
    struct dirent *e;
    int n = 0;
    if (!d) return 0;
    while ((e = readdir(d)) && n < max) {
        size_t l = strlen(e->d_name);
        if (l > 4 && strcasecmp(e->d_name + l - 4, ".adf") == 0) {
            files[n] = malloc(LEN);
            snprintf(files[n++], LEN, "%s/%s", folder(), e->d_name);
        }
    }
    closedir(d);
    qsort(files, n, sizeof *files, names);
    return n;
}

int DWTKGetAllArchives(int s, char *out, int size)
{
    char *files[256], name[LEN], guid[LEN], list[LEN * 4] = "";
    int n, i, rc = check(s);
    if (rc < 0) return rc;
    n = cabinets(files, 256);
    for (i = 0; i < n; i++) {
        ini(files[i], "DN31", "displayname", name);
        ini(files[i], "DN31", "guid", guid);
        snprintf(list + strlen(list), sizeof list - strlen(list), "%s,%s;", name, guid);
        free(files[i]);
    }
    if ((int)strlen(list) >= size) return E_BUFFER;
    strcpy(out, list);
    return 0;
}

int DWTKGetADFFileFromGUID(int s, const char *guid, char *out, int size)
{
    char *files[256], path[LEN], found[LEN] = "", g[LEN];
    int n, i, rc = check(s);
    if (rc < 0) return rc;
    slashes(path, guid);
    if (access(path, R_OK) == 0) {
        snprintf(found, LEN, "%s", path);
    } else {
        n = cabinets(files, 256);
        for (i = 0; i < n; i++) {
            ini(files[i], "DN31", "guid", g);
            if (!*found && *g && strcasecmp(g, guid) == 0) snprintf(found, LEN, "%s", files[i]);
            free(files[i]);
        }
    }
    if (!*found) return E_CABINET;
    if ((int)strlen(found) >= size) return E_BUFFER;
    strcpy(out, found);
    return 0;
}

int DWTKOpenArchive(int s, const char *archive)
{
    char path[LEN];
    int rc = check(s);
    if (rc < 0) return rc;
    slashes(path, archive);
    if (access(path, R_OK) != 0) return E_CABINET;
    if (sessions[s - 1].open_count < MAX_OPEN)
        strcpy(sessions[s - 1].open[sessions[s - 1].open_count++], path);
    return 0;
}

int DWTKSearchDocument(int s, const char *archive, int flags, int mode, const char *search, int *result)
{
    char path[LEN], key[16], doc[LEN], name[LEN];
    int rc = check(s), i, opened = 0, count, r = -1, hits = 0;
    (void)flags;
    if (rc < 0) return rc;
    slashes(path, archive);
    for (i = 0; i < sessions[s - 1].open_count; i++) opened |= strcmp(sessions[s - 1].open[i], path) == 0;
    if (!opened) return E_NOT_OPEN;
    for (i = 0; i < MAX_RESULTS && r < 0; i++) if (!results[i].used) r = i;
    if (r < 0) return E_RESULT;
    ini(path, "DOCS", "count", doc);
    count = atoi(doc);
    for (i = 1; i <= count && hits < MAX_DOCS; i++) {
        snprintf(key, sizeof key, "%d", i);
        ini(path, "DOCS", key, doc);
        if (matches(doc, search ? search : "")) results[r].docs[hits++] = i;
    }
    if (mode == -1) {
        ini(path, "DN31", "displayname", name);
        if (!hits) say("dwtk: result list: %s: no documents\n", name);
        for (i = 0; i < hits; i++) show("result list", path, results[r].docs[i]);
        *result = 0;
        return 0;
    }
    results[r].used = 1;
    results[r].session = s;
    results[r].count = hits;
    strcpy(results[r].adf, path);
    *result = r + 1;
    return 0;
}

static int result_ok(int s, int r)
{
    return session_ok(s) && r >= 1 && r <= MAX_RESULTS && results[r - 1].used && results[r - 1].session == s;
}

int DWTKGetResultCount(int s, int r)
{
    if (!result_ok(s, r)) return E_RESULT;
    return results[r - 1].count;
}

int DWTKGetIndexData(int s, int r, int index, char *out, int size)
{
    char key[16], doc[LEN];
    if (!result_ok(s, r)) return E_RESULT;
    if (index < 0 || index >= results[r - 1].count) return E_INDEX;
    snprintf(key, sizeof key, "%d", results[r - 1].docs[index]);
    ini(results[r - 1].adf, "DOCS", key, doc);
    if ((int)strlen(doc) >= size) return E_BUFFER;
    strcpy(out, doc);
    return 0;
}

static int open_doc(const char *what, int s, int r, int index)
{
    if (!result_ok(s, r)) return E_RESULT;
    if (index < 0 || index >= results[r - 1].count) return E_INDEX;
    show(what, results[r - 1].adf, results[r - 1].docs[index]);
    return 0;
}

int DWTKShowResult(int s, int r, int index)
{
    return open_doc("viewer", s, r, index);
}

int DWTKEditResult(int s, int r, int index)
{
    return open_doc("editor", s, r, index);
}

int DWTKFreeResultListHandle(int s, int r)
{
    if (!result_ok(s, r)) return E_RESULT;
    results[r - 1].used = 0;
    return 0;
}
