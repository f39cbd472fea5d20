/* Stand-in for Windows' winmm.dll, which Linux lacks; no sound device is driven.
   PlaySound with SND_MEMORY and a RIFF WAV writes that WAV to played.wav in the
   current folder and returns 1; anything else returns 0. */
#include <stdio.h>
#include <string.h>

#define SND_MEMORY 4

int PlaySound(const unsigned char *data, void *hmod, int flags)
{
    (void)hmod;
    if (!(flags & SND_MEMORY) || data == NULL || memcmp(data, "RIFF", 4) != 0)
        return 0;
    unsigned long size = 8 + (data[4] | data[5] << 8 | data[6] << 16 | (unsigned long)data[7] << 24);
    FILE *out = fopen("played.wav", "wb");
    if (out == NULL)
        return 0;
    size_t written = fwrite(data, 1, size, out);
    return fclose(out) == 0 && written == size;
}
