/* Stand-in for RacCd32a.dll, the reader of the Radio Amateur Callbook CD, built as
   libRacCd32a.so and named by a <dllmap> in MicroLog.exe.config. It keeps the three entry
   points that ModSubs.vb declares and reads its own text file <path>data/thedata.dat:
     line 1      RAC-CD <version>
     other lines one call each: the call (field 1), then '|' <number>=<text> for each other
                 field, e.g.  K1ABC|3=Smith|4=Newington|6=CT|16=United States
   A found call comes back as Chr(number) & text for each field, the shape FormMm.9.vb parses.
   Mono hands ANSI strings over as UTF-8 and copies the answer buffer back into the VB string. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define DATA_VERSION 1

static FILE *open_data(const char *path)
{
    char name[4096];
    size_t n = strlen(path);
    snprintf(name, sizeof name, "%s%sdata/thedata.dat", path, n && path[n - 1] == '/' ? "" : "/");
    return fopen(name, "r");
}

static void put(char *out, size_t cap, size_t *len, int number, const char *text)
{
    if (*len < cap) out[(*len)++] = (char)number;
    while (*text && *len < cap) out[(*len)++] = *text++;
}

/* The data version this library reads. */
void sGetVersionNr(int *AVersionNr)
{
    *AVersionNr = DATA_VERSION;
}

/* AResult comes in as the version wanted and goes out 0 when the file has it. AErrorCode goes
   out 0 when the file is there and of this format, 2 when it is not of this format, 3 when
   there is no data file under the path. */
void sCheckDatabaseFormat(const char *ADriveInfo, int *AResult, int *AErrorCode)
{
    char line[4096];
    int version;
    FILE *f = open_data(ADriveInfo);
    if (f == NULL) { *AErrorCode = 3; return; }
    if (fgets(line, sizeof line, f) == NULL || sscanf(line, "RAC-CD %d", &version) != 1) {
        *AErrorCode = 2;
    } else {
        *AErrorCode = 0;
        *AResult = version == *AResult ? 0 : version;
    }
    fclose(f);
}

/* Writes the record of ACall over AInfo, no further than the caller's buffer reaches.
   AErrorCode goes out 0 when found, 1 when the call is not in the file, 3 when there is no
   data file. */
void sGetCallInfo(const char *ADriveInfo, const char *ACall, char *AInfo, int *AErrorCode)
{
    char line[4096];
    size_t cap = strlen(AInfo), len = 0;
    FILE *f = open_data(ADriveInfo);
    if (f == NULL) { *AErrorCode = 3; return; }
    *AErrorCode = 1;
    fgets(line, sizeof line, f);
    while (fgets(line, sizeof line, f) != NULL) {
        char *field, *rest = line;
        line[strcspn(line, "\r\n")] = '\0';
        field = strsep(&rest, "|");
        if (strcasecmp(field, ACall) != 0) continue;
        put(AInfo, cap, &len, 1, field);
        while ((field = strsep(&rest, "|")) != NULL) {
            char *text = strchr(field, '=');
            int number = atoi(field);
            if (text != NULL && number >= 2 && number <= 26) put(AInfo, cap, &len, number, text + 1);
        }
        *AErrorCode = 0;
        break;
    }
    fclose(f);
}
