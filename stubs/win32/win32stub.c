/*
 * Stand-in for the few kernel32/user32 functions the program declares, for running under Mono
 * on Linux. App.config maps the DLL names "kernel32" and "user32" to this library with <dllmap>.
 * The parameter types follow the program's Declare lines (Integer is 32 bits).
 */
#include <locale.h>
#include <stdint.h>
#include <string.h>
#include <time.h>

#define LOCALE_SDECIMAL 14
#define LOCALE_SMONDECIMALSEP 22
#define LOCALE_SYSTEM_DEFAULT 0x0800

/* Separators of this process, taken from the C locale on first use. 4 bytes with the NUL. */
static char decimalSep[4], monDecimalSep[4];
static int separatorsLoaded;

static char *separator(int lcType)
{
    struct lconv *lc;

    if (lcType != LOCALE_SDECIMAL && lcType != LOCALE_SMONDECIMALSEP)
        return NULL;
    if (!separatorsLoaded) {
        separatorsLoaded = 1;
        lc = localeconv();
        strncpy(decimalSep, lc->decimal_point, sizeof decimalSep - 1);
        strncpy(monDecimalSep, lc->mon_decimal_point[0] ? lc->mon_decimal_point : lc->decimal_point,
                sizeof monDecimalSep - 1);
    }
    return lcType == LOCALE_SDECIMAL ? decimalSep : monDecimalSep;
}

/* Milliseconds since the system started, wrapping after 49.7 days. */
uint32_t GetTickCount(void)
{
    struct timespec ts;

    clock_gettime(CLOCK_BOOTTIME, &ts);
    return (uint32_t)((uint64_t)ts.tv_sec * 1000u + (uint64_t)ts.tv_nsec / 1000000u);
}

int GetSystemDefaultLCID(void)
{
    return LOCALE_SYSTEM_DEFAULT;
}

/*
 * Returns the characters written including the NUL, or the size needed when cchData is 0, or 0
 * when the buffer is too small. Mono passes a ByVal String of a Declare as a copy of the string's
 * text, so the buffer holds only strlen + 1 bytes, whatever cchData says.
 */
int GetLocaleInfoA(int locale, int lcType, char *lpLCData, int cchData)
{
    const char *value = separator(lcType);
    int needed, room;

    (void)locale;
    if (value == NULL)
        return 0;
    needed = (int)strlen(value) + 1;
    if (cchData == 0)
        return needed;
    room = lpLCData == NULL ? 0 : (int)strlen(lpLCData) + 1;
    if (room > cchData)
        room = cchData;
    if (needed > room)
        return 0;
    memcpy(lpLCData, value, needed);
    return needed;
}

/* Returns nonzero on success. A separator holds at most 3 characters. */
int SetLocaleInfoA(int locale, int lcType, const char *lpLCData)
{
    char *value = separator(lcType);

    (void)locale;
    if (value == NULL || lpLCData == NULL || strlen(lpLCData) > 3)
        return 0;
    strcpy(value, lpLCData);
    return 1;
}

void RtlMoveMemory(void *dest, const void *src, int length)
{
    memmove(dest, src, (size_t)length);
}

/* The string's address comes as a 32-bit Integer. Counts UTF-16 units before the NUL. */
int lstrlenW(uint32_t lpString)
{
    const uint16_t *s = (const uint16_t *)(uintptr_t)lpString;
    int n = 0;

    if (s == NULL)
        return 0;
    while (s[n] != 0)
        n++;
    return n;
}

/*
 * Answers as a TextBox whose text never needs scrolling: WM_SETREDRAW returns 0,
 * EM_GETFIRSTVISIBLELINE gives line 0 and EM_LINESCROLL scrolls no line. EM_GETEVENTMASK and
 * EM_SETEVENTMASK are rich edit messages, which an edit control leaves to the default handling
 * that returns 0.
 */
int SendMessageA(int hwnd, uint32_t wMsg, int wParam, int *lParam)
{
    (void)hwnd;
    (void)wMsg;
    (void)wParam;
    (void)lParam;
    return 0;
}
