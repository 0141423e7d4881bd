/* Stand-in for the AquesTalk2 speech engine (AquesTalk2.dll), which is not to be had here.
   It is a renderer: AquesTalk2_Synthe returns a 16-bit mono PCM WAV of silence whose length
   grows with the phonetic text and shrinks with the speed, and says on stderr what it got. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define RATE 8000

static void put32(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24; }
static void put16(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; }

unsigned char *AquesTalk2_Synthe(const char *koe, int iSpeed, int *size, void *phontDat)
{
    size_t chars = 0;
    const unsigned char *s;
    unsigned samples, data;
    unsigned char *wav;
    (void)phontDat;
    if (koe == NULL || iSpeed <= 0)
        return NULL;
    for (s = (const unsigned char *)koe; *s; s++)
        if ((*s & 0xC0) != 0x80)            /* count UTF-8 characters */
            chars++;
    fprintf(stderr, "AquesTalk2: speed=%d koe=%s\n", iSpeed, koe);
    samples = (unsigned)(chars * (RATE / 8) * 100 / iSpeed);   /* 1/8 s a character at speed 100 */
    data = samples * 2;
    wav = calloc(1, 44 + data);
    if (wav == NULL)
        return NULL;
    memcpy(wav, "RIFF", 4); put32(wav + 4, 36 + data); memcpy(wav + 8, "WAVEfmt ", 8);
    put32(wav + 16, 16); put16(wav + 20, 1); put16(wav + 22, 1);
    put32(wav + 24, RATE); put32(wav + 28, RATE * 2); put16(wav + 32, 2); put16(wav + 34, 16);
    memcpy(wav + 36, "data", 4); put32(wav + 40, data);
    *size = (int)(44 + data);
    return wav;
}

void AquesTalk2_FreeWave(unsigned char *wav)
{
    free(wav);
}
