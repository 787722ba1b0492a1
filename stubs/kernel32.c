/* Stand-in for kernel32.dll's GetSystemDefaultLCID under Mono: it maps the locale in LC_ALL,
   else LANG (its language_TERRITORY part, as in "zh_CN.UTF-8"), to the Windows locale ID. */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

int32_t GetSystemDefaultLCID(void)
{
    static const struct { const char *name; int32_t lcid; } locales[] = {
        {"en_US", 0x0409}, {"en_GB", 0x0809}, {"zh_CN", 0x0804},
        {"zh_TW", 0x0404}, {"zh_HK", 0x0C04}, {"ja_JP", 0x0411},
    };
    const char *locale = getenv("LC_ALL");
    size_t i;

    if (locale == NULL || *locale == '\0')
        locale = getenv("LANG");
    if (locale != NULL) {
        for (i = 0; i < sizeof locales / sizeof locales[0]; i++) {
            size_t n = strlen(locales[i].name);
            if (strncmp(locale, locales[i].name, n) == 0 && (locale[n] == '\0' || locale[n] == '.' || locale[n] == '@'))
                return locales[i].lcid;
        }
    }
    return 0x007F; /* the invariant locale */
}
