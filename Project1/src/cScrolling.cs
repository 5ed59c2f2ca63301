/*
 * Ten scrolling display styles numbered zero to nine, running from standard and smooth through
 * picture and metallic.
 */
namespace Project1 {
    using System.Runtime.InteropServices;


    [GuidAttribute("3875B2BD-617C-428A-BA46-C5C1F1B21FC6")]
    public enum cScrolling {
        ccScrollingStandard = 0,

        ccScrollingSmooth = 1,

        ccScrollingSearch = 2,

        ccScrollingOfficeXP = 3,

        ccScrollingPastel = 4,

        ccScrollingJavT = 5,

        ccScrollingMediaPlayer = 6,

        ccScrollingCustomBrush = 7,

        ccScrollingPicture = 8,

        ccScrollingMetallic = 9,
    }
}
