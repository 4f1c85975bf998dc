/* Stand-in for the one Windows API call the program makes, GetUserDefaultLCID (kernel32),
 * for Mono on Linux: built as libkernel32.so, it answers the LCID of the user's locale as
 * LANG names it: German 1031, French 1036, anything else English 1033. */
#include <stdlib.h>
#include <string.h>

short GetUserDefaultLCID(void)
{
    const char *lang = getenv("LANG");

    if (lang != NULL && strncmp(lang, "de", 2) == 0)
        return 1031;
    if (lang != NULL && strncmp(lang, "fr", 2) == 0)
        return 1036;
    return 1033;
}
