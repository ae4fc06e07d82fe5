/* Stand-in for the two calls that Registration makes into Windows' kernel32.dll. The build makes it
   libkernel32.so beside Registration.exe, where Mono finds "kernel32". It answers for the process
   locale (LC_ALL, LANG), with the English language and country names that glibc gives that locale. */
#define _GNU_SOURCE
#include <langinfo.h>
#include <locale.h>
#include <stdint.h>
#include <string.h>

#define LOCALE_SYSTEM_DEFAULT 0x800
#define LOCALE_SENGLANGUAGE 0x1001
#define LOCALE_SENGCOUNTRY 0x1002

/* Declared As Long in Locale.vb: 64 bits. */
int64_t GetSystemDefaultLCID(void)
{
    return LOCALE_SYSTEM_DEFAULT;
}

/* Copies the text with its closing null and returns its length with the null; with cchData 0 it only
   returns that length. 0 when the type is not known or the buffer is too small, as Windows does. */
int GetLocaleInfoA(int Locale, int LCType, char *lpLCData, int cchData)
{
    locale_t process = newlocale(LC_ALL_MASK, "", (locale_t)0);
    if (!process)
        process = newlocale(LC_ALL_MASK, "C", (locale_t)0);
    const char *text = LCType == LOCALE_SENGLANGUAGE ? nl_langinfo_l(_NL_IDENTIFICATION_LANGUAGE, process)
                     : LCType == LOCALE_SENGCOUNTRY ? nl_langinfo_l(_NL_IDENTIFICATION_TERRITORY, process)
                     : NULL;
    int needed = text ? (int)strlen(text) + 1 : 0;
    if (needed && cchData)
    {
        if (cchData < needed)
            needed = 0;
        else
            memcpy(lpLCData, text, needed);
    }
    freelocale(process);
    return needed;
}
