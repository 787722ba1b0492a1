/* Stand-in for the Windows sound device's mixer (winmm.dll) under Mono: it keeps the volume that
   waveOutSetVolume sets (low word left channel, high word right) and hands it back from
   waveOutGetVolume. No sound device is touched. */
#include <stdint.h>

static uint32_t volume = 0xFFFFFFFFu; /* full volume on both channels until a set */

int32_t waveOutSetVolume(int32_t device, uint32_t new_volume)
{
    (void)device;
    volume = new_volume;
    return 0;
}

int32_t waveOutGetVolume(int32_t device, uint32_t *current_volume)
{
    (void)device;
    *current_volume = volume;
    return 0;
}
