/* Stand-in for Windows CE's coredll.dll: no sound device is rebuilt here. It exports only
 * PlaySoundW, which PlaySound.vb calls with a whole WAV file in memory (flags 5: asynchronous,
 * from memory). The WAV is written whole to the file named by COREDLL_SOUND_FILE, when that is
 * set, so that a run can show what was played. Built by src/Slipu.vbproj as libcoredll.so. */
#include <stdio.h>
#include <stdlib.h>

int PlaySoundW(const unsigned char *szSound, void *hMod, int playSoundFlags)
{
    const char *name = getenv("COREDLL_SOUND_FILE");
    FILE *f;
    unsigned long length;

    (void)hMod;
    (void)playSoundFlags;
    if (szSound == NULL || name == NULL)
        return 1;
    /* A RIFF file gives its length less the first 8 bytes in bytes 4 to 7, little-endian. */
    length = 8 + (szSound[4] | szSound[5] << 8 | szSound[6] << 16 | (unsigned long)szSound[7] << 24);
    f = fopen(name, "wb");
    if (f == NULL)
        return 0;
    fwrite(szSound, 1, length, f);
    fclose(f);
    return 1;
}
