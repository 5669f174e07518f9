/*
 * Declares COM interop interfaces through which managed code calls an unmanaged imaging component:
 * a top-level object, color-channel operations, a color value and a drawing surface. Each
 * interface is bound to its COM counterpart by Guid and marked dual and dispatchable. The runtime
 * can therefore call it through the vtable, in declaration order, or through IDispatch by DispId.
 * Strings cross as BSTRs and interface-typed arguments as COM interface pointers. Properties
 * appear as get_/set_ method pairs sharing one DispId. Colors and images returned by one interface
 * are passed back into the others as arguments.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


#pragma warning disable CS1591

namespace Atalasoft.ImgX6Interop
{
    /// <summary>
    /// Top-level object: undo and redo, registration, and the current image and background color.
    /// ComImport means the runtime supplies the implementation, and vtable slots follow declaration
    /// order, so reordering, inserting or removing members here misaligns every later call.
    /// </summary>
    [ComImport()]
    [Guid("C0A5D763-9567-49B3-A47F-53B869CC8AC1")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    public interface _ImgX
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809393)]
        void ConserveMemory();
        
        /// <summary>
        /// The label is marshaled as a BSTR; Undo and Redo below act on the same component-side
        /// history that this call adds a level to.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809394)]
        void UndoAddLevel([MarshalAs(UnmanagedType.BStr)][In]string UndoText);
        
        /// <summary>
        /// SpecialName with no C# property declaration means callers invoke get_RedoText directly;
        /// RedoItem becomes 0 when omitted, and the result comes back as a BSTR converted to a
        /// managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027112)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_RedoText([In, Optional, DefaultParameterValue(0)]int RedoItem);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809400)]
        void Undo();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809401)]
        void Redo();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809406)]
        void RegisterLZW([MarshalAs(UnmanagedType.BStr)][In]string LZW_Unlock_Code);
        
        /// <summary>
        /// A bool in a COM interface signature marshals by default as a VARIANT_BOOL, so the
        /// component's true or false arrives as a managed bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809407)]
        bool Register([MarshalAs(UnmanagedType.BStr)][In]string UserName, [MarshalAs(UnmanagedType.BStr)][In]string RegCode);
        
        /// <summary>
        /// get_Image and set_Image share DispId 1745027106 because they are the read and write
        /// halves of one COM property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027106)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Image get_Image();
        /// <summary>
        /// The setter takes the image by in/out reference, matching a by-reference property put.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027106)]
        void set_Image([In, Out, MarshalAs(UnmanagedType.Interface)]ref ImgX_Image p0);
        
        /// <summary>
        /// Same getter-then-setter pairing as Image, under DispId 1745027096.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027096)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color get_BackgroundColor();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027096)]
        void set_BackgroundColor([In, Out, MarshalAs(UnmanagedType.Interface)]ref ImgX_Color p0);
    }

    /// <summary>
    /// Channel-level edits. Nearly every method ends with an optional UndoText BSTR, so C# callers
    /// may omit it.
    /// </summary>
    [ComImport()]
    [Guid("B46B1AA5-091E-4D4D-BF33-D4021C9BB456")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    public interface _ImgX_Channels
    {
        /// <summary>
        /// Channel planes are ref byte arrays, which COM interop marshals as SAFEARRAYs by default;
        /// In/Out lets the callee's contents or a replacement array flow back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        void ReplaceRGB([In, Out]ref byte[] Red, [In, Out]ref byte[] Green, [In, Out]ref byte[] Blue, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void ReplaceRGBA([In, Out]ref byte[] Red, [In, Out]ref byte[] Green, [In, Out]ref byte[] Blue, [In, Out]ref byte[] Alpha, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void ReplaceAlpha([In, Out]ref byte[] Alpha, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Each of the four channel amounts is a float defaulting to 0f, so a caller can pass only
        /// the channels it wants to change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void AdjustPercent([In, Optional, DefaultParameterValue(0f)]float Red, [In, Optional, DefaultParameterValue(0f)]float Green, [In, Optional, DefaultParameterValue(0f)]float Blue, [In, Optional, DefaultParameterValue(0f)]float Alpha, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Integer counterpart of AdjustPercent, with the same per-channel defaults of 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void AdjustLiteral([In, Optional, DefaultParameterValue(0)]int Red, [In, Optional, DefaultParameterValue(0)]int Green, [In, Optional, DefaultParameterValue(0)]int Blue, [In, Optional, DefaultParameterValue(0)]int Alpha, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// These three parameters are Optional but carry no DefaultParameterValue, unlike the zeros
        /// given in AdjustPercent and AdjustLiteral.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        void AdjustHSLLiteral([In, Optional]int Hue, [In, Optional]int Saturation, [In, Optional]int Luminance, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        void AdjustHSLPercent([In, Optional]float Hue, [In, Optional]float Saturation, [In, Optional]float Luminance, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        void ClearAlpha([MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Channels and both offsets are required; only UndoText may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809360)]
        void Shift([In]ImgX_ColorChannels Channels, [In]int OffsetX, [In]int OffsetY, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// AntialiasLevel defaults to 1.0 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        void AntialiasAlpha([In, Optional, DefaultParameterValue(1d)]double AntialiasLevel, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// The four order bytes default to 0, 1, 2 and 3 in parameter order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        void Swap([In, Optional, DefaultParameterValue((byte)0)]byte ChannelOrder1, [In, Optional, DefaultParameterValue((byte)1)]byte ChannelOrder2, [In, Optional, DefaultParameterValue((byte)2)]byte ChannelOrder3, [In, Optional, DefaultParameterValue((byte)3)]byte ChannelOrder4, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Mask is passed by value, so the caller's reference cannot be replaced. When omitted,
        /// SizeToFit defaults to true, Antialias to 0 and MergeType to ixmtUseMostTransparent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        void SetAlphaFromMask([MarshalAs(UnmanagedType.Interface)][In] ImgX_Image Mask, [In, Optional, DefaultParameterValue(true)]bool SizeToFit, [In, Optional, DefaultParameterValue(0d)]double Antialias, [In, Optional, DefaultParameterValue(ImgX_AlphaMergeTypes.ixmtUseMostTransparent)]ImgX_AlphaMergeTypes MergeType, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Opacity is a byte, which limits it to 0 through 255; MergeType has the same default as
        /// in SetAlphaFromMask.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809364)]
        void SetConstantAlpha([In]byte Opacity, [In, Optional, DefaultParameterValue(ImgX_AlphaMergeTypes.ixmtUseMostTransparent)]ImgX_AlphaMergeTypes MergeType, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Only Color is required. Omitted arguments become Tolerance 1, MatchAlpha 0,
        /// NonMatchAlpha 255, Antialias 0 and MergeType ixmtUseMostTransparent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        void SetAlphaByColor([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [In, Optional, DefaultParameterValue(1f)]float Tolerance, [In, Optional, DefaultParameterValue((byte)0)]byte MatchAlpha, [In, Optional, DefaultParameterValue((byte)255)]byte NonMatchAlpha, [In, Optional, DefaultParameterValue(0d)]double Antialias, [In, Optional, DefaultParameterValue(ImgX_AlphaMergeTypes.ixmtUseMostTransparent)]ImgX_AlphaMergeTypes MergeType, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// BackColor is Optional, and IDispatchConstant marks its default as an IDispatch constant
        /// rather than a literal value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        void FlattenAlpha([In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref ImgX_Color BackColor, [MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        void Combine([MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809370)]
        void Split([MarshalAs(UnmanagedType.BStr)][In, Optional, DefaultParameterValue("")]string UndoText);
    }

    /// <summary>
    /// Color object whose setters change its components in place.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    [Guid("F264A21B-92D8-4D6A-BAF9-366860D9672E")]
    public interface _ImgX_Color
    {
        /// <summary>
        /// Each component is a byte, which bounds it to 0 through 255.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        void SetHSLColor([In]byte Hue, [In]byte Sat, [In]byte Lum);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        void SetRGBColor([In]byte Red, [In]byte Green, [In]byte Blue);
        
        /// <summary>
        /// Like SetRGBColor but with a fourth, alpha byte.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        void SetRGBAColor([In]byte Red, [In]byte Green, [In]byte Blue, [In]byte Alpha);
        
        /// <summary>
        /// Returns a new interface pointer, which the runtime wraps in a runtime callable wrapper
        /// separate from this one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color Clone();
    }
    
    /// <summary>
    /// Drawing surface: properties for font, texture and fore color, plus shape, image and text
    /// operations. DispIds only need to be unique within one interface, so Image reusing 1610809355
    /// from _ImgX_Color is allowed.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), Guid("5846194C-DD40-417C-874F-5F600E9518FB")]
    public interface _ImgX_Draw
    {
        /// <summary>
        /// Font getter and setter share DispId 1745027080.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027080)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Font get_Font();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027080)]
        void set_Font([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Font p0);

        /// <summary>
        /// Here the setter is declared before the getter, so its vtable slot comes first; keep this
        /// order to stay aligned with the COM layout.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027077)]
        void set_Texture([In, Out, MarshalAs(UnmanagedType.Interface)]ref ImgX_Image p0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027077)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Image get_Texture();
        
        /// <summary>
        /// Unlike Image and ImageWithAlpha, TopImage is passed by in/out reference. MergeOption
        /// defaults to ixotFastBlend, and Parameter defaults to 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        void ImageWithMergeOptions([In, Out, MarshalAs(UnmanagedType.Interface)]ref ImgX_Image TopImage, [In, Optional, DefaultParameterValue(0)]int X, [In, Optional, DefaultParameterValue(0)]int Y, [In, Optional, DefaultParameterValue(ImgX_OverlayMergeType.ixotFastBlend)]ImgX_OverlayMergeType MergeOption, [In, Optional, DefaultParameterValue(0d)]double Parameter, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// TransparentColor uses the same optional IDispatchConstant form as FlattenAlpha.
        /// Tolerance defaults to 1 and Colormatch8bit to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        void Image([In, MarshalAs(UnmanagedType.Interface)] ImgX_Image TopImage, [In, Optional, DefaultParameterValue(0)] int X, [In, Optional, DefaultParameterValue(0)] int Y, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref ImgX_Color TransparentColor, [In, Optional, DefaultParameterValue(1f)] float Tolerance, [In, Optional, DefaultParameterValue(true)] bool Colormatch8bit, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string UndoText);

        /// <summary>
        /// Only the image and its offset are taken, and X and Y default to 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        void ImageWithAlpha([In, MarshalAs(UnmanagedType.Interface)]ImgX_Image TopImage, [In, Optional, DefaultParameterValue(0)]int X, [In, Optional, DefaultParameterValue(0)]int Y, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Points are passed by in/out reference rather than by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        void SingleLine([In, Out]ref ImgX_POINT StartPoint, [In, Out]ref ImgX_POINT EndPoint, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Takes one start point separately, followed by an array of further points marshaled as a
        /// SAFEARRAY by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        void Lines([In, Out]ref ImgX_POINT StartPoint, [In, Out]ref ImgX_POINT[] Points, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// SmartFill is required, with no default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        void Polygon([In, Out]ref ImgX_POINT[] Points, [In]bool SmartFill, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// RoundingX and RoundingY default to 0 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        void Rectangle([In, Out] ref ImgX_POINT StartPoint, [In, Out]ref ImgX_POINT EndPoint, [In, Optional, DefaultParameterValue(0)]int RoundingX, [In, Optional, DefaultParameterValue(0)]int RoundingY, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// The center is passed by reference, and both radii are required.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        void Ellipse([In, Out]ref ImgX_POINT Center, [In]int RadiusX, [In]int RadiusY, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Fore color property; getter and setter share DispId 1745027074.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027074)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color get_ForeColor();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027074)]
        void set_ForeColor([In, Out, MarshalAs(UnmanagedType.Interface)]ref ImgX_Color p0);
        
        /// <summary>
        /// Tolerance defaults to 1, matching the default in SetAlphaByColor.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809371)]
        void FloodFill([In, Out]ref ImgX_POINT StartPoint, [In, Optional, DefaultParameterValue(1f)]float Tolerance, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Both the text and the undo label are BSTRs; only UndoText is optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809372)]
        void Text([In]int X, [In]int Y, [MarshalAs(UnmanagedType.BStr)] [In]string Text, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// w and h are in/out integers, so the callee can write values back into the caller's
        /// variables. Alignment defaults to ixtaLeft.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809373)]
        void TextBound([In]int X, [In]int Y, [In, Out]ref int w, [In, Out]ref int h, [MarshalAs(UnmanagedType.BStr)] [In]string Text, [In, Optional, DefaultParameterValue(ImgX_TextAlignments.ixtaLeft)]ImgX_TextAlignments Alignment, [MarshalAs(UnmanagedType.BStr)] [In, Optional, DefaultParameterValue("")]string UndoText);
        
        /// <summary>
        /// Has no UndoText. The in/out w and h are the only values the callee can hand back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        void CalcTextSize([MarshalAs(UnmanagedType.BStr)][In]string Text, [In, Out]ref int w, [In, Out]ref int h);
    }
}

#pragma warning restore CS1591
