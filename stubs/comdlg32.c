/* Stand-in for Windows' comdlg32.dll, which this machine lacks: Mono loads it as libcomdlg32.so
 * for the program's DllImport("comdlg32.dll"). It exports only the W functions the Native*
 * classes call and shows no dialog: the user's answer comes from the environment, and an unset
 * variable means the user cancelled.
 *   COMDLG32_FILE   the path chosen in GetOpenFileNameW and GetSaveFileNameW
 *   COMDLG32_COLOR  the colour chosen in ChooseColorW, as RRGGBB hex
 *   COMDLG32_FONT   the font chosen in ChooseFontW, as "face,points"
 *   COMDLG32_PRINT  when set, PrintDlgW and PageSetupDlgW are confirmed
 * The structures are laid out as on 64-bit Windows, and a wrong lStructSize fails as it does there. */
#include <iconv.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef uint16_t WCHAR;
typedef uint32_t DWORD;
typedef uint16_t WORD;
typedef int BOOL;

typedef struct {
    DWORD lStructSize; void *hwndOwner, *hInstance; const WCHAR *lpstrFilter; WCHAR *lpstrCustomFilter;
    DWORD nMaxCustFilter, nFilterIndex; WCHAR *lpstrFile; DWORD nMaxFile; WCHAR *lpstrFileTitle;
    DWORD nMaxFileTitle; const WCHAR *lpstrInitialDir, *lpstrTitle; DWORD Flags;
    WORD nFileOffset, nFileExtension; const WCHAR *lpstrDefExt; intptr_t lCustData;
    void *lpfnHook; const WCHAR *lpTemplateName; void *pvReserved; DWORD dwReserved, FlagsEx;
} OPENFILENAMEW;

typedef struct {
    DWORD lStructSize; void *hwndOwner, *hInstance; DWORD rgbResult; DWORD *lpCustColors; DWORD Flags;
    intptr_t lCustData; void *lpfnHook; const WCHAR *lpTemplateName;
} CHOOSECOLORW;

typedef struct {
    int32_t lfHeight, lfWidth, lfEscapement, lfOrientation, lfWeight;
    uint8_t lfItalic, lfUnderline, lfStrikeOut, lfCharSet, lfOutPrecision, lfClipPrecision, lfQuality, lfPitchAndFamily;
    WCHAR lfFaceName[32];
} LOGFONTW;

typedef struct {
    DWORD lStructSize; void *hwndOwner, *hDC; LOGFONTW *lpLogFont; int32_t iPointSize; DWORD Flags, rgbColors;
    intptr_t lCustData; void *lpfnHook; const WCHAR *lpTemplateName; void *hInstance; WCHAR *lpszStyle;
    WORD nFontType, missingAlignment; int32_t nSizeMin, nSizeMax;
} CHOOSEFONTW;

typedef struct {
    DWORD lStructSize; void *hwndOwner, *hDevMode, *hDevNames, *hDC; DWORD Flags;
    WORD nFromPage, nToPage, nMinPage, nMaxPage, nCopies; void *hInstance; intptr_t lCustData;
    void *lpfnPrintHook, *lpfnSetupHook; const WCHAR *lpPrintTemplateName, *lpSetupTemplateName;
    void *hPrintTemplate, *hSetupTemplate;
} PRINTDLGW;

typedef struct {
    DWORD lStructSize; void *hwndOwner, *hDevMode, *hDevNames; DWORD Flags;
    int32_t ptPaperSize[2], rtMinMargin[4], rtMargin[4]; void *hInstance; intptr_t lCustData;
    void *lpfnPageSetupHook, *lpfnPagePaintHook; const WCHAR *lpPageSetupTemplateName; void *hPageSetupTemplate;
} PAGESETUPDLGW;

/* Writes the UTF-8 text into the buffer of size characters as UTF-16, with its terminating 0.
 * Returns the number of characters written before the 0, or -1 when it doesn't fit. */
static int to_wide(const char *text, WCHAR *buffer, size_t size)
{
    iconv_t cd = iconv_open("UTF-16LE", "UTF-8");
    char *in = (char *)text, *out = (char *)buffer;
    size_t in_left = strlen(text), out_left = size * sizeof(WCHAR);
    size_t done = iconv(cd, &in, &in_left, &out, &out_left);
    iconv_close(cd);
    if (done == (size_t)-1 || out_left < sizeof(WCHAR)) return -1;
    *(WCHAR *)out = 0;
    return (int)((WCHAR *)out - buffer);
}

static size_t wide_length(const WCHAR *text)
{
    size_t n = 0;
    while (text[n]) n++;
    return n;
}

static BOOL choose_file(OPENFILENAMEW *ofn, int saving)
{
    const char *path = getenv("COMDLG32_FILE");
    if (ofn->lStructSize != sizeof(OPENFILENAMEW) || !path || !ofn->lpstrFile) return 0;
    int n = to_wide(path, ofn->lpstrFile, ofn->nMaxFile);
    if (n < 0) return 0;
    /* On save, a name without an extension takes the default one, as Windows adds it. */
    const WCHAR *ext = ofn->lpstrDefExt;
    int has_dot = 0;
    for (int i = 0; i < n; i++) {
        WCHAR c = ofn->lpstrFile[i];
        has_dot = c == '.' || (has_dot && c != '\\' && c != '/');
    }
    if (saving && ext && *ext && !has_dot) {
        size_t extra = wide_length(ext);
        if (n + 1 + extra >= ofn->nMaxFile) return 0;
        ofn->lpstrFile[n] = '.';
        memcpy(ofn->lpstrFile + n + 1, ext, (extra + 1) * sizeof(WCHAR));
    }
    return 1;
}

BOOL GetOpenFileNameW(OPENFILENAMEW *ofn) { return choose_file(ofn, 0); }

BOOL GetSaveFileNameW(OPENFILENAMEW *ofn) { return choose_file(ofn, 1); }

BOOL ChooseColorW(CHOOSECOLORW *cc)
{
    const char *color = getenv("COMDLG32_COLOR");
    if (cc->lStructSize != sizeof(CHOOSECOLORW) || !color || !cc->lpCustColors) return 0;
    unsigned long rgb = strtoul(color, NULL, 16);
    cc->rgbResult = ((rgb >> 16) & 0xFF) | (rgb & 0xFF00) | ((rgb & 0xFF) << 16);
    return 1;
}

BOOL ChooseFontW(CHOOSEFONTW *cf)
{
    const char *font = getenv("COMDLG32_FONT");
    const char *comma = font ? strrchr(font, ',') : NULL;
    if (cf->lStructSize != sizeof(CHOOSEFONTW) || !comma || !cf->lpLogFont) return 0;
    char face[128];
    size_t length = (size_t)(comma - font) < sizeof face ? (size_t)(comma - font) : sizeof face - 1;
    memcpy(face, font, length);
    face[length] = 0;
    if (to_wide(face, cf->lpLogFont->lfFaceName, 32) < 0) return 0;
    cf->iPointSize = (int32_t)(strtod(comma + 1, NULL) * 10 + 0.5);
    return 1;
}

BOOL PrintDlgW(PRINTDLGW *pd)
{
    return pd->lStructSize == sizeof(PRINTDLGW) && getenv("COMDLG32_PRINT") != NULL;
}

BOOL PageSetupDlgW(PAGESETUPDLGW *psd)
{
    return psd->lStructSize == sizeof(PAGESETUPDLGW) && getenv("COMDLG32_PRINT") != NULL;
}

/* The part of the path after its last \, / or :. Returns 0, or the size the buffer needs. */
short GetFileTitleW(const WCHAR *file, WCHAR *title, WORD size)
{
    const WCHAR *name = file;
    for (const WCHAR *c = file; *c; c++)
        if (*c == '\\' || *c == '/' || *c == ':') name = c + 1;
    size_t length = wide_length(name);
    if (length + 1 > size) return (short)(length + 1);
    memcpy(title, name, (length + 1) * sizeof(WCHAR));
    return 0;
}
