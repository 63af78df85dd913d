/*
 * Stand-in for Windows' uxtheme.dll, which these Linux machines lack. It keeps the active visual
 * style as three lines (file, colour scheme, size) in a state file: $UXTHEME_STATE, else
 * $HOME/.uxtheme. The build compiles it as libuxtheme.so and libUxTheme.DLL.so.
 */
#include <iconv.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define S_OK 0
#define E_FAIL 0x80004005
#define E_ELEMENT_NOT_FOUND 0x80070490

static FILE *open_state(const char *mode)
{
    char path[4096];
    const char *state = getenv("UXTHEME_STATE");
    if (state == NULL || *state == '\0') {
        snprintf(path, sizeof path, "%s/.uxtheme", getenv("HOME") ? getenv("HOME") : ".");
        state = path;
    }
    return fopen(state, mode);
}

/* Writes a NUL-terminated UTF-16 string to the state file as one UTF-8 line. */
static void write_line(FILE *f, iconv_t cd, const unsigned short *text)
{
    char line[4096];
    char *in = (char *)text, *out = line;
    size_t inleft = 0, outleft = sizeof line - 1;
    while (text[inleft / 2] != 0)
        inleft += 2;
    iconv(cd, &in, &inleft, &out, &outleft);
    *out = '\0';
    fprintf(f, "%s\n", line);
}

/* Exported by ordinal 65 on Windows; Mono looks the ordinal up as the symbol "#65". */
int SetSystemVisualStyle(const unsigned short *file, const unsigned short *color,
                         const unsigned short *size, int reserved) __asm__("\"#65\"");

int SetSystemVisualStyle(const unsigned short *file, const unsigned short *color,
                         const unsigned short *size, int reserved)
{
    FILE *f = open_state("w");
    iconv_t cd;
    if (f == NULL)
        return E_FAIL;
    cd = iconv_open("UTF-8", "UTF-16LE");
    write_line(f, cd, file);
    write_line(f, cd, color);
    write_line(f, cd, size);
    iconv_close(cd);
    fclose(f);
    return S_OK;
}

/* Copies a line of the state file into buf, NUL-terminated within cch bytes. */
static void read_line(FILE *f, char *buf, int cch)
{
    char line[4096] = "";
    if (fgets(line, sizeof line, f) != NULL)
        line[strcspn(line, "\n")] = '\0';
    snprintf(buf, cch, "%s", line);
}

int GetCurrentThemeName(char *file, int cchFile, char *color, int cchColor,
                        char *size, int cchSize)
{
    FILE *f = open_state("r");
    const char *windir = getenv("windir");
    if (f != NULL) {
        read_line(f, file, cchFile);
        read_line(f, color, cchColor);
        read_line(f, size, cchSize);
        fclose(f);
        return S_OK;
    }
    /* Nothing applied yet: what a fresh Windows reports. */
    if (windir == NULL)
        return E_ELEMENT_NOT_FOUND;
    snprintf(file, cchFile, "%s\\Resources\\Themes\\Aero\\aero.msstyles", windir);
    snprintf(color, cchColor, "NormalColor");
    snprintf(size, cchSize, "NormalSize");
    return S_OK;
}
