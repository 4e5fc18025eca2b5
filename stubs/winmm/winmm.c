/*
 * Stand-in for PlaySoundA of Windows' winmm.dll (the sound device), which this host lacks.
 * Mono resolves 001's `Declare ... Lib "winmm.dll" Alias "PlaySoundA"` to libwinmm.so beside
 * the .exe, built from this file by the build. Nothing is heard: a call with no name stops the
 * sound (there is none) and succeeds; a file name (SND_FILENAME) succeeds when the file can be
 * read, as the real call fails with SND_NODEFAULT on a missing file. The name is taken as it is.
 */
#include <stdio.h>

#define SND_FILENAME 0x20000

int PlaySoundA(const char *name, int module, int flags)
{
    FILE *f;
    (void)module;
    if (!name) return 1;
    if (!(flags & SND_FILENAME)) return 0;
    f = fopen(name, "rb");
    if (!f) return 0;
    fclose(f);
    return 1;
}
