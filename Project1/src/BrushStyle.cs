/*
 * Seven brush styles numbered zero to six: six hatch patterns followed by a solid fill.
 */
namespace Project1 {
    using System.Runtime.InteropServices;


    [GuidAttribute("59499445-D249-43A5-8750-A920DC8D443B")]
    public enum BrushStyle {
        HS_HORIZONTAL = 0,

        HS_VERTICAL = 1,

        HS_FDIAGONAL = 2,

        HS_BDIAGONAL = 3,

        HS_CROSS = 4,

        HS_DIAGCROSS = 5,

        HS_SOLID = 6,
    }
}
