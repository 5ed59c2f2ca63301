/*
 * Declares the COM interface that UserControl1Class implements. It lists the control's drawing
 * calls and Font accessors by dispatch id.
 */
namespace Project1 {
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    
    [ComImportAttribute()]
    [TypeLibTypeAttribute(((short)(4304)))]
    [GuidAttribute("390670D5-BBE4-4D1C-BE44-5F497195387F")]
    public interface _UserControl1 {
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1610809356)]
        void DrawProgressBar();
        
        /// <summary>
        /// Device context handles are passed as 32-bit ints, so the caller must supply a handle
        /// that fits in that width.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1610809373)]
        void DrawLine([InAttribute()] int X, [InAttribute()] int Y, [InAttribute()] int Width, [InAttribute()] int Height, [InAttribute()] int cHdc, [InAttribute()] int Color);
        
        /// <summary>
        /// Both colour arguments and bH are in/out, so values changed by the control are copied
        /// back into the caller's variables after the call.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1610809375)]
        void DrawGradient([InAttribute()] [OutAttribute()] ref int lEndColor, [InAttribute()] [OutAttribute()] ref int lStartcolor, [InAttribute()] int X, [InAttribute()] int Y, [InAttribute()] int X2, [InAttribute()] int Y2, [InAttribute()] int hdc, [InAttribute()] [OutAttribute()] [Optional()] ref bool bH);
        
        /// <summary>
        /// Only hdc is required; the six remaining arguments default to zero.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1610809380)]
        void pDraw([InAttribute()] int hdc, [InAttribute()] int xSrc = 0, [InAttribute()] int ySrc = 0, [InAttribute()] int WidthSrc = 0, [InAttribute()] int HeightSrc = 0, [InAttribute()] int xDst = 0, [InAttribute()] int yDst = 0);
        
        /// <summary>
        /// The returned font is marshaled as a COM interface pointer of type stdole.IFont.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [DispIdAttribute(1745027081)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.IFont get_Font();
        
        /// <summary>
        /// set_Font and let_Font take the font by reference and share the getter's dispatch id. The
        /// id must stay equal in all three for them to address one property.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [DispIdAttribute(1745027081)]
        void set_Font([InAttribute()] [OutAttribute()] [MarshalAs(UnmanagedType.Interface)] ref stdole.IFont p0);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [DispIdAttribute(1745027081)]
        void let_Font([InAttribute()] [OutAttribute()] [MarshalAs(UnmanagedType.Interface)] ref stdole.IFont p0);
    }
}
