/* Stand-in for winmm.dll's sndPlaySoundA. There is no sound device here, so each request is
   reported on standard error with its flags, and the result says whether the sound file is there.
   Names are read as on the handheld: a backslash separates folders, and a name, with or without a
   leading backslash, starts at the folder the program was started in. Built as libwinmm.so, which
   Mono loads for "winmm.dll". */
#include <stdio.h>
#include <string.h>
#include <unistd.h>

int sndPlaySoundA(const char *soundName, int flags)
{
    char path[4096];
    char *c;
    snprintf(path, sizeof path, "%s", soundName + (soundName[0] == '\\'));
    for (c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    int found = access(path, R_OK) == 0;
    fprintf(stderr, "sndPlaySound: %s, flags %d%s\n", path, flags, found ? "" : ", not found");
    return found;
}
