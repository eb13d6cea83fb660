/*
 * Stand-in for kernel32.dll's GetUserDefaultLCID (Windows API), which DataViewer declares as
 * PublicModule.GetUserLCID. Under Mono the DataViewer.exe.config written from App.config here maps
 * kernel32.dll to this library, libkernel32.so, built beside the exe by DataViewer.vbproj.
 * It returns the Windows locale ID of the user's current locale, taken from LC_ALL, LC_NUMERIC
 * or LANG as the C library does; C, POSIX or an unknown locale give LOCALE_INVARIANT (0x7F),
 * which is what Mono's CultureInfo.CurrentCulture is then.
 */
#include <stdlib.h>
#include <string.h>

static const struct { const char *name; int lcid; } lcids[] = {
    { "ja_JP", 0x0411 }, { "en_US", 0x0409 }, { "en_GB", 0x0809 }, { "cs_CZ", 0x0405 },
    { "zh_CN", 0x0804 }, { "zh_TW", 0x0404 }, { "ko_KR", 0x0412 }, { "de_DE", 0x0407 },
    { "fr_FR", 0x040C }, { "it_IT", 0x0410 }, { "es_ES", 0x0C0A }, { "nl_NL", 0x0413 },
    { "pt_BR", 0x0416 }, { "ru_RU", 0x0419 }, { "pl_PL", 0x0415 },
    { "ja", 0x0411 }, { "en", 0x0409 }, { "cs", 0x0405 }, { "zh", 0x0804 }, { "ko", 0x0412 },
    { "de", 0x0407 }, { "fr", 0x040C }, { "it", 0x0410 }, { "es", 0x0C0A }, { "nl", 0x0413 },
    { "pt", 0x0816 }, { "ru", 0x0419 }, { "pl", 0x0415 },
};

int GetUserDefaultLCID(void)
{
    const char *vars[] = { "LC_ALL", "LC_NUMERIC", "LANG" };
    const char *loc = NULL;
    size_t i, n;

    for (i = 0; i < 3 && (loc == NULL || *loc == '\0'); i++)
        loc = getenv(vars[i]);
    if (loc == NULL)
        return 0x007F;
    /* "ja_JP.UTF-8" or "de_DE@euro": compare the part before the code set */
    n = strcspn(loc, ".@");
    for (i = 0; i < sizeof(lcids) / sizeof(lcids[0]); i++)
        if (strlen(lcids[i].name) == n && strncmp(lcids[i].name, loc, n) == 0)
            return lcids[i].lcid;
    /* an unlisted territory of a listed language, e.g. "en_AU" */
    for (i = 0; i < sizeof(lcids) / sizeof(lcids[0]); i++)
        if (strlen(lcids[i].name) == 2 && strncmp(lcids[i].name, loc, 2) == 0 && (n == 2 || loc[2] == '_'))
            return lcids[i].lcid;
    return 0x007F;
}
