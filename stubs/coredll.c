/* Stand-in for the Windows Mobile device's coredll.dll: only PlaySound, the one export the
   program calls. There is no sound device here, so it plays nothing; it writes the name of the
   sound asked for to standard error and returns success (non-zero), as the device does. */
#include <stdio.h>

int PlaySound(const char *szSound, void *hMod, int flags)
{
    fprintf(stderr, "PlaySound: %s\n", szSound ? szSound : "(null)");
    return 1;
}
