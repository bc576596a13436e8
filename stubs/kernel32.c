/* Stand-in for the two kernel32 functions that Common.vb's language check calls, built into
   libkernel32.so. The answer follows the process's locale (LC_ALL, else LANG): a Japanese locale
   gives Shift-JIS (932) and Japanese (0x411), any other Windows-1252 and English (0x409). */
#include <stdlib.h>
#include <string.h>

static int japanese(void)
{
    const char *locale = getenv("LC_ALL");
    if (locale == NULL || *locale == '\0')
        locale = getenv("LANG");
    return locale != NULL && strncmp(locale, "ja", 2) == 0;
}

int GetACP(void)
{
    return japanese() ? 932 : 1252;
}

unsigned short GetUserDefaultUILanguage(void)
{
    return japanese() ? 0x411 : 0x409;
}
