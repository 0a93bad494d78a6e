/* Stand-in for Windows' winmm.dll, which Mono loads as libwinmm.so for Form1's
   "Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA"". The sound device is not part
   of this project: it plays nothing. It answers as PlaySound does (TRUE when the named file can
   be read) and keeps the last call, which LastPlayed and LastFlags report. */
#include <stdio.h>
#include <string.h>

static char last_name[4096];
static int last_flags;

int PlaySoundA(const char *name, int module, int flags)
{
    FILE *f = name ? fopen(name, "rb") : NULL;
    snprintf(last_name, sizeof last_name, "%s", name ? name : "");
    last_flags = flags;
    if (!f)
        return 0;
    fclose(f);
    return 1;
}

const char *LastPlayed(void) { return last_name; }
int LastFlags(void) { return last_flags; }
