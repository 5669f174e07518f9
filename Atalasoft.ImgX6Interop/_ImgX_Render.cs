/*
 * Declares four COM interfaces that let managed code call into an ImgX COM component: drawing onto
 * device contexts, utility conversions and file helpers, a keyed text-block collection, and image
 * transforms. Each is a ComImport interface, so the runtime builds a wrapper that forwards calls
 * to the unmanaged object through its vtable or, for late-bound callers, through IDispatch using
 * the listed DispIds. The interfaces hold no state of their own; any state lives in the COM object
 * behind the wrapper.
 */
using System;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop
{
    /// <summary>
    /// The GUID must equal the interface ID in the component's type library, or casting a COM
    /// object to this interface fails. FDual plus FDispatchable make the interface reachable both
    /// by vtable and by IDispatch. Because the wrapper calls through the vtable, members must stay
    /// in exactly this order with these signatures.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("99697793-5455-46ED-B01B-B13966763F4F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual |
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _ImgX_Render
    {
        /// <summary>
        /// Property accessors are declared as plain methods, so C# callers call get_Font and
        /// set_Font directly. Both halves share one DispId, as a COM property get/put pair does.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027077)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Font get_Font();
        /// <summary>
        /// The setter takes its value by ref, so callers must pass a variable rather than an
        /// expression. The object crosses as a COM interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027077)]
        void set_Font([In(), Out(), MarshalAs(UnmanagedType.Interface)] ref ImgX_Font p0);

        [System.Runtime.InteropServices.DispId(1745027076)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color get_ForeColor();
        [System.Runtime.InteropServices.DispId(1745027076)]
        void set_ForeColor([In(), Out(), MarshalAs(UnmanagedType.Interface)] ref ImgX_Color p0);

        /// <summary>
        /// hDC is a device-context handle passed as a 32-bit int. Every parameter after TopImage
        /// has a default, and C# copies those defaults into each call site at compile time, so
        /// editing them here only affects code recompiled against this file.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809352)]
        void Image([In] int hDC, [Optional, In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Image TopImage, [In] int FromX = 0, [In] int FromY = 0, [In] int FromW = 0, [In] int FromH = 0, [In] int ToX = 0, [In] int ToY = 0, [In] int ToW = 0, [In] int ToH = 0, [In] ImgX_RasterOps RasterOp = ImgX_RasterOps.ixroSrcCopy, [In] bool MergeAlpha = false);
        /// <summary>
        /// Text crosses as a BSTR, which the marshaler allocates for the call and frees afterwards.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809354)]
        void Text([In] int hDC, [In] int X, [In] int Y, [In, MarshalAs(UnmanagedType.BStr)] string Text);
        [System.Runtime.InteropServices.DispId(1610809355)]
        void SingleLine([In] int hDC, [In, Out] ref ImgX_POINT StartPoint, [In, Out] ref ImgX_POINT EndPoint);
        /// <summary>
        /// Points is a ref array. In COM interop an array parameter marshals as a SAFEARRAY by
        /// default, and passing it by ref lets the callee hand back a different array.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809356)]
        void Lines([In] int hDC, [In, Out] ref ImgX_POINT StartPoint, [In, Out] ref ImgX_POINT[] Points);
        [System.Runtime.InteropServices.DispId(1610809357)]
        void Polygon([In] int hDC, [In, Out] ref ImgX_POINT[] Points, [In] bool SmartFill);
        /// <summary>
        /// RoundingX and RoundingY default to 0, so a caller may omit both.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809358)]
        void Rectangle([In] int hDC, [In, Out] ref ImgX_POINT StartPoint, [In, Out] ref ImgX_POINT EndPoint, [In] int RoundingX = 0, [In] int RoundingY = 0);
        [System.Runtime.InteropServices.DispId(1610809359)]
        void Ellipse([In] int hDC, [In, Out] ref ImgX_POINT Center, [In] int RadiusX, [In] int RadiusY);
        /// <summary>
        /// BrightnessHistogram takes Top before Left, while ChannelHistogram below takes Left
        /// before Top. Positional arguments must follow each method's own order.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809360)]
        void BrightnessHistogram([In] int hDC, [In] int Top = 0, [In] int Left = 0, [In] int Height = 100);
        [System.Runtime.InteropServices.DispId(1610809361)]
        void ChannelHistogram([In] int hDC, [In] int Channel = 0, [In] int Left = 0, [In] int Top = 0, [In] int Height = 100);
        /// <summary>
        /// w and h are in/out ints, so the callee can write values back into the caller's
        /// variables. Alignment defaults to ixtaLeft.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809363)]
        void TextBound([In] int hDC, [In] int X, [In] int Y, [In, Out] ref int w, [In, Out] ref int h, [In, MarshalAs(UnmanagedType.BStr)] string Text, [In] ImgX_TextAlignments Alignment = ImgX_TextAlignments.ixtaLeft);
    }


    /// <summary>
    /// As with the interface above, its identity and member order must match the type library entry
    /// for this GUID.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("8F50B953-4199-4CE9-911C-6253CDFA3A50")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual |
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _ImgX_Support
    {

        /// <summary>
        /// Returns ImgX_POINT by value, unlike the drawing methods, which take points by ref.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809348)]
        ImgX_POINT Point([In] int X, [In] int Y);
        /// <summary>
        /// GrayOutput and ProgressiveOutput default to false and TrimExtraMCUBlocks to true.
        /// ApplyLosslessCropToJPG below uses the same three defaults.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809349)]
        void ApplyLosslessTransformToJPG([In, MarshalAs(UnmanagedType.BStr)] string FileIn, [In, MarshalAs(UnmanagedType.BStr)] string FileOut, [In] ImgX_JPGTransforms Transform, [In] bool GrayOutput = false, [In] bool ProgressiveOutput = false, [In] bool TrimExtraMCUBlocks = true);
        [System.Runtime.InteropServices.DispId(1610809350)]
        void ApplyLosslessCropToJPG([In, MarshalAs(UnmanagedType.BStr)] string FileIn, [In, MarshalAs(UnmanagedType.BStr)] string FileOut, [In] int CropL, [In] int CropT, [In] int CropW, [In] int CropH, [In] bool GrayOutput = false, [In] bool ProgressiveOutput = false, [In] bool TrimExtraMCUBlocks = true);
        /// <summary>
        /// MarshalAs Struct on an object return means the result arrives as a VARIANT and is
        /// converted to whichever managed type it holds.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object FormatMemoryUse([In] int MemoryUse, [In] bool Verbose = false);
        [System.Runtime.InteropServices.DispId(1610809352)]
        int TranslateColor([In] int Color, [In] int Palette = 0);
        /// <summary>
        /// The four ref ints are marked Optional with DefaultParameterValue(0), and PageIndex
        /// defaults to 0. The return is the ImgX_FileOpenTypes enum.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809353)]
        ImgX_FileOpenTypes GetImageInfo([In, MarshalAs(UnmanagedType.BStr)] string FileName, [Optional, In, Out, DefaultParameterValue(0)] ref int w, [Optional, In, Out, DefaultParameterValue(0)] ref int h, [Optional, In, Out, DefaultParameterValue(0)] ref int BitDepth, [Optional, In, Out, DefaultParameterValue(0)] ref int Pages, [In] int PageIndex = 0);
        [System.Runtime.InteropServices.DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CreateGUID();
        /// <summary>
        /// The three byte outputs are optional ref parameters. ExtractHSL below has the same shape.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809357)]
        void ExtractRGB([In] int Color, [Optional, In, Out] ref byte r, [Optional, In, Out] ref byte G, [Optional, In, Out] ref byte b);
        [System.Runtime.InteropServices.DispId(1610809358)]
        void ExtractHSL([In] int Color, [Optional, In, Out] ref byte h, [Optional, In, Out] ref byte s, [Optional, In, Out] ref byte l);
        /// <summary>
        /// Unlike ExtractRGB and ExtractHSL, HSLtoRGB and RGBtoHSL make all three byte outputs
        /// required ref parameters.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809359)]
        void HSLtoRGB([In] byte h, [In] byte s, [In] byte l, [In, Out] ref byte r, [In, Out] ref byte G, [In, Out] ref byte b);
        [System.Runtime.InteropServices.DispId(1610809360)]
        void RGBtoHSL([In] byte r, [In] byte G, [In] byte b, [In, Out] ref byte h, [In, Out] ref byte s, [In, Out] ref byte l);
        /// <summary>
        /// Image crosses by ref as an interface pointer, and Histogram is a ref int SAFEARRAY that
        /// the callee may fill or replace.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809361)]
        void GetBrightnessHistogram([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Image Image, [In, Out] ref int[] Histogram);
        /// <summary>
        /// Channel has no default here, whereas ChannelHistogram in _ImgX_Render defaults it to 0.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809362)]
        void GetChannelHistogram([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Image Image, [In, Out] ref int[] Histogram, [In] int Channel);
        /// <summary>
        /// The result is returned as a VARIANT, and PageNumber defaults to 0.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809363)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetTIFFTag([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int TIFFTagID, [In] int PageNumber = 0);
        /// <summary>
        /// Alpha defaults to 255 in both Color and ColorRGB.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809364)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color Color([In] int ColorValue, [In] byte Alpha = 255);
        [System.Runtime.InteropServices.DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color ColorRGB([In] byte Red, [In] byte Green, [In] byte Blue, [In] byte Alpha = 255);
    }

    /// <summary>
    /// Extending IEnumerable lets a foreach loop run directly over an _ImgX_TextBlocks reference.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("6A9DA6D6-7F6F-4768-AAC0-0F015AE01C9D")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual |
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _ImgX_TextBlocks : System.Collections.IEnumerable
    {
        /// <summary>
        /// Key and Text both cross as BSTRs, and the created block comes back as an interface
        /// pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809345)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_TextBlock Add([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// IndexKey marshals as a VARIANT, so any value the marshaler can wrap in one, such as an
        /// int or a string, passes through the same parameter.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809346)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object IndexKey);
        /// <summary>
        /// Clear returns a VARIANT rather than void.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Clear();

        /// <summary>
        /// DispId -4 is DISPID_NEWENUM, the standard ID through which COM collections expose
        /// IEnumVARIANT; the custom marshaler wraps that in a managed IEnumerator. FHidden hides it
        /// from type-library browsers. The new modifier makes this member, not the inherited one,
        /// the one bound through this interface type.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }


    /// <summary>
    /// Groups the background-color property with the transform methods, under the same identity and
    /// ordering rules as the other interfaces.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("3F9AF015-2F2C-4F76-A4E8-CE1FD2A932C3")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual |
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _ImgX_Transforms
    {

        /// <summary>
        /// The BackgroundColor get/put pair shares one DispId, and the setter takes its value by
        /// ref.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027073)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color get_BackgroundColor();
        [System.Runtime.InteropServices.DispId(1745027073)]
        void set_BackgroundColor([In(), Out(), MarshalAs(UnmanagedType.Interface)] ref ImgX_Color p0);

        /// <summary>
        /// Every method after the BackgroundColor accessors ends with an optional BSTR UndoText
        /// that defaults to an empty string.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809347)]
        void Process([In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        /// <summary>
        /// Spin, SpinWave, Lens, Pinch and Ripple all take OffsetX and OffsetY defaulting to 0,
        /// after their required numeric parameters.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809348)]
        void Spin([In] double MaxRadius, [In] double MaxAngleOffset, [In] int OffsetX = 0, [In] int OffsetY = 0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809349)]
        void SpinWave([In] double MaxRadius, [In] double MaxAngleOffset, [In] double Periods, [In] int OffsetX = 0, [In] int OffsetY = 0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809350)]
        void Lens([In] double MaxRadius, [In] int OffsetX = 0, [In] int OffsetY = 0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809351)]
        void Pinch([In] double MaxRadius, [In] double Amount, [In] int OffsetX = 0, [In] int OffsetY = 0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809352)]
        void Random([In] double Amount, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        /// <summary>
        /// LineSlice and ZigZag share the ImgX_TransformDirection style type, while Wave, Ripple
        /// and Offset each use their own enum.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809353)]
        void LineSlice([In] ImgX_TransformDirection Style, [In] int Offset1, [In] int Offset2, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809354)]
        void ZigZag([In] ImgX_TransformDirection Style, [In] int MaxOffset, [In] double Periods, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809355)]
        void Wave([In] ImgX_WaveTransformStyles Style, [In] double MaxOffset, [In] double Periods, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809356)]
        void Ripple([In] ImgX_RippleTransformStyles DampenStyle, [In] int MaxRadius, [In] int Amount, [In] double Periods, [In] int OffsetX = 0, [In] int OffsetY = 0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809357)]
        void Offset([In] ImgX_OffsetTransformStyles Style, [In] int OffsetX = 0, [In] int OffsetY = 0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        /// <summary>
        /// Wow takes Style as a plain int, where the other styled transforms take enums.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809358)]
        void Wow([In] int Style, [In] int MaxRadius, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        /// <summary>
        /// Marble and Perlin both default SizeX and SizeY to 3.0, so only Amount is required.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809359)]
        void Marble([In] double Amount, [In] double SizeX = 3d, [In] double SizeY = 3d, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        [System.Runtime.InteropServices.DispId(1610809360)]
        void Perlin([In] double Amount, [In] double SizeX = 3d, [In] double SizeY = 3d, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        /// <summary>
        /// BumpMapImage crosses by ref as an interface pointer, between the required Amount and the
        /// optional UndoText.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809361)]
        void BumpMap([In] double Amount, [In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Image BumpMapImage, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        /// <summary>
        /// Custom takes only the optional UndoText.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809362)]
        void Custom([In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    }
}
