/*
 * Stand-in for the native catalog reader library (CatalogReaderDll.dll and CatalogReaderDll64.dll),
 * which is not to be had here. It reads catalogs from the folder named by CATALOG_DIR: one text
 * file a catalog, named by its catalog code plus ".txt", in the tagged lines that cCatalogReader
 * parses. A part runs from its PN= line to the next PN=.
 * Built twice: as libCatalogReaderDll.so with a 32-bit nPID and as libCatalogReaderDll64.so with
 * -DREADER64, where CatalogReader takes a 64-bit nPID and answers a pointer-sized result.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <stdint.h>

#ifdef READER64
typedef int64_t pid_arg;
typedef intptr_t reader_result;
#else
typedef int pid_arg;
typedef int reader_result;
#endif

#define MAX_LINES 1000
#define MAX_LINE 1024

static char part[MAX_LINES][MAX_LINE];

/* Strips the line break and the spaces around s, in place. */
static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t') s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == '\n' || e[-1] == '\r' || e[-1] == ' ' || e[-1] == '\t')) *--e = 0;
    return s;
}

/* Reads the lines of part pn of catalog mfc into part[]; answers their count, or 0. */
static int read_part(const char *mfc, const char *pn)
{
    char path[4096], line[MAX_LINE], want[MAX_LINE];
    const char *dir = getenv("CATALOG_DIR");
    FILE *f;
    int n = 0, in_part = 0;

    if (!mfc || !pn) return 0;
    snprintf(want, sizeof want, "%s", pn);
    snprintf(path, sizeof path, "%s/%s.txt", dir ? dir : ".", trim(strcpy(line, mfc)));
    f = fopen(path, "r");
    if (!f) return 0;
    while (fgets(line, sizeof line, f) && n < MAX_LINES) {
        char *t = trim(line);
        if (strlen(t) < 3) continue;
        if (strncasecmp(t, "PN=", 3) == 0) {
            if (in_part) break;
            in_part = strcasecmp(trim(t + 3), trim(want)) == 0;
        }
        if (in_part) strcpy(part[n++], t);
    }
    fclose(f);
    return n;
}

reader_result CatalogReader(const char *pM, const char *pP, const char *pT1, const char *pT2,
                            const char *pT3, const char *pT4, const char *pT5, const char *pZ,
                            const char *pX, const char *pY, int bF, int bS, const char *pI,
                            pid_arg nPID, int bPO, char *chCallSeelctMfg, char *chCallSelectPartNum)
{
    int i, n = read_part(pM, pP);
    FILE *f = fopen(pX, "w");
    if (!f) return 0;
    for (i = 0; i < n; i++) fprintf(f, "%s\r\n", part[i]);
    fclose(f);
    return n > 0;
}

/* Appends the tag's value of option o (the lines from its PO= to the next PO= or group) to out. */
static void option_value(int o, int n, const char *tag, char *out)
{
    int i;
    for (i = o + 1; i < n && strncasecmp(part[i], "PO=", 3) != 0 && !(part[i][0] == 'G' && part[i][2] == '='); i++)
        if (strncasecmp(part[i], tag, 3) == 0) { strcat(out, trim(part[i] + 3)); return; }
}

int PriceInformation(const char *chPN, const char *chMFC, const char *chPZ, const char *chON,
                     const char *chOD, const char *chPL, const char *chPD, const char *lpsTempFile,
                     int bUpdatePD, int nPID)
{
    static const char *tags[4] = { "ON=", "OD=", "OG=", "OL=" };
    static char field[4][16 * MAX_LINE];
    char codes[4 * MAX_LINE], *code, *next, *c;
    int i, k, o, found = 0, n = read_part(chMFC, chPN);
    FILE *f;

    if (n == 0) return 0;
    f = fopen(lpsTempFile, "w");
    if (!f) return 0;
    for (i = 0; i < n; i++)
        if (strncasecmp(part[i], "PD=", 3) == 0 || strncasecmp(part[i], "PL=", 3) == 0)
            fprintf(f, "%s\r\n", part[i]);

    /* The caller turns each space into char 160, which arrives as UTF-8. */
    snprintf(codes, sizeof codes, "%s", chON ? chON : "");
    while ((c = strstr(codes, "\xC2\xA0")) != NULL) { *c = ' '; memmove(c + 1, c + 2, strlen(c + 2) + 1); }
    for (k = 0; k < 4; k++) field[k][0] = 0;
    for (code = codes; code; code = next) {
        next = strchr(code, '|');
        if (next) *next++ = 0;
        code = trim(code);
        for (o = 0; o < n; o++) {
            char on[MAX_LINE] = "";
            if (strncasecmp(part[o], "PO=", 3) != 0) continue;
            option_value(o, n, "ON=", on);
            if (*code == 0 || strcmp(on, code) != 0) continue;
            for (k = 0; k < 4; k++) {
                /* Descriptions are joined by char 2, the others by U+FFFD. */
                if (found) strcat(field[k], k == 1 ? "\x02" : "\xEF\xBF\xBD");
                option_value(o, n, tags[k], field[k]);
            }
            found++;
            break;
        }
    }
    if (found)
        for (k = 0; k < 4; k++) fprintf(f, "%s%s\r\n", tags[k], field[k]);
    fclose(f);
    return 1;
}
