/*
 * Two layout orientations: horizontal as zero and vertical as one.
 */
namespace Project1 {
    using System.Runtime.InteropServices;


    [GuidAttribute("129E1042-F788-457B-ADF3-62FEC62945E3")]
    public enum cOrientation {
        ccOrientationHorizontal = 0,

        ccOrientationVertical = 1,
    }
}
