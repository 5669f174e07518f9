/*
 * Declares a hidden COM interface that exposes the same drawing operations as ImgX_DrawClass under
 * matching DispIds. Unlike the class, it also declares the scalar and enum settings (Thickness,
 * Antialias, LineStyle, FillStyle, AlphaMergeType, TextureStyle, PenEndCap) as ordinary
 * properties. Font, Texture and ForeColor stay as get_/set_ method pairs because their setters
 * take a ref parameter. Because no InterfaceType is given, the interface is dual, so early-bound
 * calls go through the native vtable in declaration order.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Atalasoft.ImgX6Interop
{
    /// <summary>
    /// The Guid is the interface identifier used by QueryInterface. FHidden keeps the interface out
    /// of type-library browsers.
    /// </summary>
    [ Guid("E92A2862-FCA1-44FA-824F-001541885450")]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComImport]
    public interface ImgX_Draw___v0
    {
        /// <summary>
        /// Reordering, inserting or removing members in this interface shifts vtable slots, so
        /// early-bound calls would reach the wrong native method. Declaration order must follow the
        /// native interface.
        /// </summary>
        [DispId(1745027080)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Font get_Font();
        [DispId(1745027080)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_Font([MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ImgX_Font p0);
        /// <summary>
        /// AlphaMergeType and TextureStyle are passed by value, so they can be plain C# properties.
        /// Each accessor repeats the property's DispId so the getter and setter map to one
        /// late-bound property.
        /// </summary>
        [DispId(1745027079)]
        ImgX_AlphaMergeTypes AlphaMergeType { [DispId(1745027079)] [MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027079)] [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(1745027078)]
        ImgX_TextureStyles TextureStyle { [DispId(1745027078)] [MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027078)] [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// set_Texture precedes get_Texture here, while set_Font follows get_Font above. Each pair
        /// must keep its own order to match the vtable.
        /// </summary>
        [DispId(1745027077)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_Texture([MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ImgX_Image p0);
        [DispId(1745027077)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Image get_Texture();
        /// <summary>
        /// Parameters and DispIds match ImgX_DrawClass.ImageWithMergeOptions. The C# defaults are
        /// compiled into each caller.
        /// </summary>
        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ImageWithMergeOptions([MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ImgX_Image TopImage, [In] int X = ((int)(0)), [In] int Y = ((int)(0)), [In] ImgX_OverlayMergeType MergeOption = ImgX_OverlayMergeType.ixotFastBlend, [In] double Parameter = ((double)(0)), [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// Only TransparentColor is by ref here. X and Y use attribute defaults so they can come
        /// before that ref parameter.
        /// </summary>
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Image([MarshalAs(UnmanagedType.Interface)] [In] ImgX_Image TopImage, [In] [Optional] [DefaultParameterValue((int)0)] int X, [In] [Optional] [DefaultParameterValue((int)0)] int Y, [MarshalAs(UnmanagedType.Interface)] [In] [Out] [Optional] [IDispatchConstant] ref ImgX_Color TransparentColor, [In] float Tolerance = ((float)(1)), [In] bool Colormatch8bit = true, [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ImageWithAlpha([MarshalAs(UnmanagedType.Interface)] [In] ImgX_Image TopImage, [In] int X = ((int)(0)), [In] int Y = ((int)(0)), [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1610809363)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SingleLine([In] [Out] ref ImgX_POINT StartPoint, [In] [Out] ref ImgX_POINT EndPoint, [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1610809365)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Lines([In] [Out] ref ImgX_POINT StartPoint, [In] [Out] ref ImgX_POINT[] Points, [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1610809366)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Polygon([In] [Out] ref ImgX_POINT[] Points, [In] bool SmartFill, [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Rectangle([In] [Out] ref ImgX_POINT StartPoint, [In] [Out] ref ImgX_POINT EndPoint, [In] int RoundingX = ((int)(0)), [In] int RoundingY = ((int)(0)), [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1610809369)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Ellipse([In] [Out] ref ImgX_POINT Center, [In] int RadiusX, [In] int RadiusY, [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// Thickness is an int and Antialias a double, both read and written by value through COM
        /// property accessors.
        /// </summary>
        [DispId(1745027076)]
        int Thickness { [DispId(1745027076)] [MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027076)] [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(1745027075)]
        double Antialias { [DispId(1745027075)] [MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027075)] [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(1745027074)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color get_ForeColor();
        [DispId(1745027074)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ForeColor([MarshalAs(UnmanagedType.Interface)] [In] [Out] ref ImgX_Color p0);
        /// <summary>
        /// LineStyle and FillStyle are enum-valued properties set by value.
        /// </summary>
        [DispId(1745027073)]
        ImgX_LineStyles LineStyle { [DispId(1745027073)] [MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027073)] [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(1745027072)]
        ImgX_FillStyles FillStyle { [DispId(1745027072)] [MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027072)] [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(1610809371)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void FloodFill([In] [Out] ref ImgX_POINT StartPoint, [In] float Tolerance = ((float)(1)), [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Text([In] int X, [In] int Y, [MarshalAs(UnmanagedType.BStr)] [In] string Text, [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        /// <summary>
        /// w and h are in/out, so values written by the native side are copied back to the caller.
        /// </summary>
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void TextBound([In] int X, [In] int Y, [In] [Out] ref int w, [In] [Out] ref int h, [MarshalAs(UnmanagedType.BStr)] [In] string Text, [In] ImgX_TextAlignments Alignment = ImgX_TextAlignments.ixtaLeft, [MarshalAs(UnmanagedType.BStr)] [In] string UndoText = "");
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CalcTextSize([MarshalAs(UnmanagedType.BStr)] [In] string Text, [In] [Out] ref int w, [In] [Out] ref int h);
        /// <summary>
        /// PenEndCap is declared last, so it occupies the final vtable slot of this interface.
        /// </summary>
        [DispId(1745027103)]
        ImgX_PenEndCaps PenEndCap { [DispId(1745027103)] [MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027103)] [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
    }
}
