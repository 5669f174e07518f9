/*
 * Declares a COM-imported drawing class, so that `new ImgX_DrawClass()` creates the native COM
 * object registered under the Guid. Every method here has no managed body (extern plus
 * InternalCall), so the runtime forwards each call to that COM object. The object-typed settings
 * Font, Texture and ForeColor are reached through get_/set_ method pairs. The drawing calls (image
 * merges, lines, shapes, fills, text) mostly end with an UndoText string. Arguments marked
 * [In][Out] ref are marshalled back after the native call returns, so the caller's variables can
 * hold changed values afterwards.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Atalasoft.ImgX6Interop
{
    /// <summary>
    /// The Guid is the class identifier used to create the native object. ComSourceInterfaces names
    /// the event source interface as a null-separated list ending in a double null.
    /// ClassInterfaceType.None means no class interface is generated, so callers work through the
    /// implemented interfaces.
    /// </summary>
    [ Guid("100D9B2B-4823-49D2-863C-43FFFFDD8215")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("Atalasoft.ImgX6Interop.__ImgX_Draw\0\0")]
    [ComImport]
    public class ImgX_DrawClass : _ImgX_Draw, ImgX_Draw, __ImgX_Draw_Event
    {
        /// <summary>
        /// get_Font and set_Font share one DispId, so late-bound IDispatch clients see a single
        /// Font property even though managed code sees two methods.
        /// </summary>
        [DispId(1745027080)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_Font get_Font();
        /// <summary>
        /// The new font is passed by ref because a C# property setter cannot take a ref parameter,
        /// which is why this pair is written as methods.
        /// </summary>
        [DispId(1745027080)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Font([MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ImgX_Font p0);
        [DispId(1745027077)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Texture([MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ImgX_Image p0);
        [DispId(1745027077)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_Image get_Texture();
        /// <summary>
        /// The C# defaults here are copied into each calling site at compile time. TopImage is
        /// passed by ref, unlike in Image and ImageWithAlpha, so the caller's reference may be
        /// updated after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        public virtual extern void ImageWithMergeOptions([MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ImgX_Image TopImage,
                                                         [In] int X = ((int)(0)),
                                                         [In] int Y = ((int)(0)),
                                                         [In] ImgX_OverlayMergeType MergeOption = ImgX_OverlayMergeType.ixotFastBlend,
                                                         [In] double Parameter = ((double)(0)),
                                                         [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// X and Y take their defaults from Optional and DefaultParameterValue attributes instead
        /// of "= 0" because the later ref parameter TransparentColor cannot use a C# default.
        /// IDispatchConstant records that an omitted TransparentColor defaults to a DispatchWrapper
        /// around null.
        /// </summary>
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Image([MarshalAs(UnmanagedType.Interface)] [In] ImgX_Image TopImage,
                                         [In][Optional][DefaultParameterValue((int)0)] int X,
                                         [In][Optional][DefaultParameterValue((int)0)] int Y,
                                         [MarshalAs(UnmanagedType.Interface)] [In] [Out] [Optional] [IDispatchConstant] ref ImgX_Color TransparentColor,
                                         [In] float Tolerance = ((float)(1)),
                                         [In] bool Colormatch8bit = true,
                                         [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");

        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ImageWithAlpha([MarshalAs(UnmanagedType.Interface)] [In] ImgX_Image TopImage,
                                                  [In] int X = ((int)(0)),
                                                  [In] int Y = ((int)(0)),
                                                  [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// Both endpoints are marshalled in and back out by ref, so the caller's ImgX_POINT values
        /// may be overwritten on return.
        /// </summary>
        [DispId(1610809363)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SingleLine([In] [Out] ref ImgX_POINT StartPoint,
                                              [In] [Out] ref ImgX_POINT EndPoint,
                                              [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// StartPoint and Points are both passed by ref and copied back after the call, including
        /// the whole array.
        /// </summary>
        [DispId(1610809365)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Lines([In] [Out] ref ImgX_POINT StartPoint,
                                         [In] [Out] ref ImgX_POINT[] Points,
                                         [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// SmartFill has no default, so every caller must supply it, unlike the optional arguments
        /// of the other shape methods.
        /// </summary>
        [DispId(1610809366)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Polygon([In] [Out] ref ImgX_POINT[] Points,
                                           [In] bool SmartFill,
                                           [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// RoundingX and RoundingY default to 0 when the caller omits them.
        /// </summary>
        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Rectangle([In] [Out] ref ImgX_POINT StartPoint,
                                             [In] [Out] ref ImgX_POINT EndPoint,
                                             [In] int RoundingX = ((int)(0)),
                                             [In] int RoundingY = ((int)(0)),
                                             [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// RadiusX and RadiusY have no defaults, so they must always be given along with Center.
        /// </summary>
        [DispId(1610809369)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Ellipse([In] [Out] ref ImgX_POINT Center,
                                           [In] int RadiusX,
                                           [In] int RadiusY,
                                           [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1745027074)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_Color get_ForeColor();
        [DispId(1745027074)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_ForeColor([MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ImgX_Color p0);
        /// <summary>
        /// Tolerance defaults to 1, the same value Image uses.
        /// </summary>
        [DispId(1610809371)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void FloodFill([In] [Out] ref ImgX_POINT StartPoint,
                                             [In] float Tolerance = ((float)(1)),
                                             [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");

        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Text([In] int X,
                                        [In] int Y,
                                        [MarshalAs(UnmanagedType.BStr)] [In] string Text,
                                        [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// w and h are sent in and copied back after the call, so the caller sees any values
        /// written by the native side. Alignment defaults to ixtaLeft.
        /// </summary>
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void TextBound([In] int X,
                                             [In] int Y,
                                             [In] [Out] ref int w,
                                             [In] [Out] ref int h,
                                             [MarshalAs(UnmanagedType.BStr)] [In] string Text,
                                             [In] ImgX_TextAlignments Alignment = ImgX_TextAlignments.ixtaLeft,
                                             [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// There is no return value and no UndoText; the only output is what is copied back into w
        /// and h.
        /// </summary>
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CalcTextSize([MarshalAs(UnmanagedType.BStr)] [In] string Text,
                                                [In] [Out] ref int w,
                                                [In] [Out] ref int h);
    }
}
