/* Stand-in for HamCal32.dll, the reader of the Buckmaster HamCall disc, built as
   libHamCal32.so and named by a <dllmap> in MicroLog.exe.config. It keeps the one entry point
   that ModSubs.vb declares and reads its own text file <path>hamcall.dat:
     line 1      HAMCALL <version>
     other lines one call each: the call (field 1), then '|' <number>=<text> for each other
                 field, e.g.  G3XYZ|2=A|4=Peter|6=Brown|9=Leeds|13=19850301
   A found call comes back as the separator of each field (Chr(181) for field 1 ... Chr(220)
   for field 27, the table in FormMm.8.vb) followed by its text. Mono hands ANSI strings over
   as UTF-8, so each separator is written as the UTF-8 form of its character. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static const unsigned char separator[28] = { 0, 181, 182, 183, 184, 185, 186, 187, 188, 191,
    192, 193, 194, 195, 196, 200, 201, 202, 204, 207, 208, 209, 210, 214, 216, 218, 219, 220 };

static void put(char *out, int cap, int *len, int number, const char *text)
{
    if (*len + 2 > cap) return;
    out[(*len)++] = (char)(0xC0 | separator[number] >> 6);
    out[(*len)++] = (char)(0x80 | (separator[number] & 0x3F));
    while (*text && *len < cap) out[(*len)++] = *text++;
}

/* Writes the record of CallSign into Buffer, at most Length bytes, and returns how many it
   wrote: 0 when the call is not in the file, -1 when there is no hamcall.dat under Path or it
   is not of this format. */
int LookupCallSign(const char *Path, const char *CallSign, int Length, char *Buffer)
{
    char name[4096], line[4096];
    size_t n = strlen(Path);
    int len = 0;
    FILE *f;
    snprintf(name, sizeof name, "%s%shamcall.dat", Path, n && Path[n - 1] == '/' ? "" : "/");
    if ((f = fopen(name, "r")) == NULL) return -1;
    if (fgets(line, sizeof line, f) == NULL || strncmp(line, "HAMCALL ", 8) != 0) {
        fclose(f);
        return -1;
    }
    while (fgets(line, sizeof line, f) != NULL) {
        char *field, *rest = line;
        line[strcspn(line, "\r\n")] = '\0';
        field = strsep(&rest, "|");
        if (strcasecmp(field, CallSign) != 0) continue;
        put(Buffer, Length, &len, 1, field);
        while ((field = strsep(&rest, "|")) != NULL) {
            char *text = strchr(field, '=');
            int number = atoi(field);
            if (text != NULL && number >= 2 && number <= 27) put(Buffer, Length, &len, number, text + 1);
        }
        break;
    }
    fclose(f);
    return len;
}
