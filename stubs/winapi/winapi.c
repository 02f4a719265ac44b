/* Stand-in for the parts of the Windows API (kernel32, gdi32) that the program's start calls:
 * GetUserDefaultLCID, GetLocaleInfoA, SetLocaleInfoA and GetDeviceCaps. Mono has none of them;
 * HEEP.exe.config maps kernel32 and gdi32.dll onto this library with <dllmap>.
 * The user's decimal and digit-grouping symbols are taken first from the C library's locale and
 * kept for the life of the process; GetDeviceCaps answers the X display's size in pixels. */
#include <locale.h>
#include <string.h>
#include <X11/Xlib.h>

#define LOCALE_USER_DEFAULT 0x0400
#define LOCALE_SDECIMAL 0x0E
#define LOCALE_STHOUSAND 0x0F
#define HORZRES 8
#define VERTRES 10

static char sdecimal[8], sthousand[8];
static int loaded;

static char *symbol(int lctype)
{
    if (!loaded) {
        struct lconv *lc;
        setlocale(LC_NUMERIC, "");
        lc = localeconv();
        strncpy(sdecimal, lc->decimal_point, sizeof sdecimal - 1);
        strncpy(sthousand, lc->thousands_sep, sizeof sthousand - 1);
        setlocale(LC_NUMERIC, "C");
        loaded = 1;
    }
    return lctype == LOCALE_SDECIMAL ? sdecimal : lctype == LOCALE_STHOUSAND ? sthousand : NULL;
}

int GetUserDefaultLCID(void)
{
    return LOCALE_USER_DEFAULT;
}

/* With cchData 0, returns the length needed, terminator included; else copies the symbol and
 * returns the characters written, or 0 when the buffer is too small or the type is unknown. */
int GetLocaleInfoA(int locale, int lctype, char *data, int cchData)
{
    const char *s = symbol(lctype);
    int n;
    if (!s) return 0;
    n = (int)strlen(s) + 1;
    if (cchData == 0) return n;
    if (!data || cchData < n) return 0;
    memcpy(data, s, n);
    return n;
}

int SetLocaleInfoA(int locale, int lctype, const char *data)
{
    char *s = symbol(lctype);
    if (!s || !data || strlen(data) >= sizeof sdecimal) return 0;
    strcpy(s, data);
    return 1;
}

int GetDeviceCaps(void *hdc, int index)
{
    Display *d = XOpenDisplay(NULL);
    int v = 0;
    if (!d) return 0;
    if (index == HORZRES) v = DisplayWidth(d, DefaultScreen(d));
    else if (index == VERTRES) v = DisplayHeight(d, DefaultScreen(d));
    XCloseDisplay(d);
    return v;
}
