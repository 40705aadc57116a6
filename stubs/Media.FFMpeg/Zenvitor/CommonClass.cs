// A stand-in for the outside media library's type Zenvitor.Media.FFMpeg.CommonClass, written from its
// callers (004 FFMpegFontService): library-wide notices. InitFish tells that the library's font
// initialisation has finished.
using System;

namespace Zenvitor.Media.FFMpeg
{
    public static class CommonClass
    {
        public static event EventHandler InitFish;
    }
}
