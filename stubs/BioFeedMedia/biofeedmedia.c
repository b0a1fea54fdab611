/* Stands in for BioFeedMedia.dll, the biofeedback sound library that 001_coRTex declares in
 * BioFeedMedia.vb (28 entry points, cdecl, ANSI strings). It keeps the library's table of named
 * sounds: each sound is made from a name and a file, found by name or index, deleted by name, and
 * keeps its volume, pitch, base volume, base pitch and repeat count as set. No audio device is
 * driven, so a sound is never playing and Play, Stop, Abort, Restart and Adjust* change nothing.
 * Built by stubs/native.targets into libBioFeedMedia.so; the program's .config maps
 * BioFeedMedia.dll to it. */
#include <stdlib.h>
#include <string.h>

typedef struct Sound {
    char *name, *file;
    float volume, pitch, baseVolume, basePitch;
    int repeats;
    struct Sound *next;
} Sound;

static Sound *sounds;
static float defaultVolume = 1.0f;

static char *copy(const char *s) { return strcpy(malloc(strlen(s ? s : "") + 1), s ? s : ""); }

static int text(const char *s, char *buf, int maxChars)
{
    int n = (int)strlen(s);
    if (n > maxChars) n = maxChars;
    if (buf && maxChars >= 0) { memcpy(buf, s, n); buf[n] = 0; }
    return n;
}

int BioFeedMedia_GetNumberOfSounds(void)
{
    int n = 0;
    for (Sound *s = sounds; s; s = s->next) n++;
    return n;
}

Sound *BioFeedMedia_GetSoundByName(const char *name)
{
    for (Sound *s = sounds; s; s = s->next)
        if (name && strcmp(s->name, name) == 0) return s;
    return NULL;
}

Sound *BioFeedMedia_GetSoundByIndex(int index)
{
    Sound *s = index < 0 ? NULL : sounds;
    while (s && index-- > 0) s = s->next;
    return s;
}

/* A name already in the table gets the new file; otherwise the sound is added at the end. */
Sound *BioFeedMedia_MakeSound(const char *name, const char *file)
{
    Sound *s = BioFeedMedia_GetSoundByName(name), **end = &sounds;
    if (s) { free(s->file); s->file = copy(file); return s; }
    s = calloc(1, sizeof(Sound));
    s->name = copy(name);
    s->file = copy(file);
    s->volume = s->baseVolume = defaultVolume;
    s->pitch = s->basePitch = 1.0f;
    s->repeats = 1;
    while (*end) end = &(*end)->next;
    *end = s;
    return s;
}

void BioFeedMedia_DeleteSound(const char *name)
{
    for (Sound **p = &sounds; *p; p = &(*p)->next)
        if (name && strcmp((*p)->name, name) == 0) {
            Sound *s = *p;
            *p = s->next;
            free(s->name); free(s->file); free(s);
            return;
        }
}

void BioFeedMedia_SetDefaultVolume(float v) { defaultVolume = v; }
float BioFeedMedia_GetDefaultVolume(void) { return defaultVolume; }
void BioFeedMedia_SetVolume(Sound *s, float v) { if (s) s->volume = v; }
float BioFeedMedia_GetVolume(Sound *s) { return s ? s->volume : 0; }
void BioFeedMedia_SetPitch(Sound *s, float v) { if (s) s->pitch = v; }
float BioFeedMedia_GetPitch(Sound *s) { return s ? s->pitch : 0; }
void BioFeedMedia_SetBaseVolume(Sound *s, float v) { if (s) s->baseVolume = v; }
float BioFeedMedia_GetBaseVolume(Sound *s) { return s ? s->baseVolume : 0; }
void BioFeedMedia_SetBasePitch(Sound *s, float v) { if (s) s->basePitch = v; }
float BioFeedMedia_GetBasePitch(Sound *s) { return s ? s->basePitch : 0; }
void BioFeedMedia_SetRepeats(Sound *s, int n) { if (s) s->repeats = n; }
int BioFeedMedia_GetRepeats(Sound *s) { return s ? s->repeats : 0; }
void BioFeedMedia_SetInfiniteRepeat(Sound *s) { if (s) s->repeats = -1; }
void BioFeedMedia_SetName(Sound *s, const char *name) { if (s) { free(s->name); s->name = copy(name); } }
int BioFeedMedia_GetName(Sound *s, char *buf, int maxChars) { return s ? text(s->name, buf, maxChars) : 0; }
int BioFeedMedia_GetFileName(Sound *s, char *buf, int maxChars) { return s ? text(s->file, buf, maxChars) : 0; }
int BioFeedMedia_IsPlaying(Sound *s) { return 0; }
void BioFeedMedia_Play(Sound *s) { }
void BioFeedMedia_Stop(Sound *s) { }
void BioFeedMedia_Abort(Sound *s) { }
void BioFeedMedia_Restart(Sound *s) { }
void BioFeedMedia_AdjustVolume(Sound *s) { }
void BioFeedMedia_AdjustPitch(Sound *s) { }
