/*
 * Carries a track number and an hours, minutes, seconds, frames time as five ints.
 */
namespace VelneLor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Field order and 4-byte packing fix the marshalled layout; reordering fields changes it.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct MG_TIMECODE
    {
        public int nTrack;
        public int nHours;
        public int nMinutes;
        public int nSeconds;
        public int nFrames;
    }
}
