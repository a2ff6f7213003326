/* Stand-in for the Windows CE system library CoreDll.dll: only its PlaySound entry point.
   There is no sound device here, so nothing is played: it names the file and flags it was
   asked for on standard error and returns 0 (not played). */
#include <stdio.h>

int PlaySound(const char *sound, void *module, int flags)
{
    (void)module;
    fprintf(stderr, "PlaySound: %s flags %d\n", (flags & 4) ? "(sound in memory)" : (sound ? sound : "(none)"), flags);
    return 0;
}
