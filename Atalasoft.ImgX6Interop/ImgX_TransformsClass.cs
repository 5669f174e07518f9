/*
 * Exposes a COM object to .NET code: the class has no managed method bodies, so every call goes
 * through the runtime's COM interop to the underlying COM object. The enum at the end supplies
 * integer style codes for Wave. The class has a color property, two run methods that take only
 * UndoText (Process and Custom), and a set of effect methods that each take numeric or enum
 * settings plus a trailing UndoText string. BackgroundColor and BumpMap pass COM interface
 * pointers by reference, so the callee can write a different object back into the caller's
 * variable.
 */
namespace Atalasoft.ImgX6Interop {
    
    
    /// <summary>
    /// ComImport tells the runtime that the type lives in COM. Writing `new ImgX_TransformsClass()`
    /// asks COM to create the class registered under the GUID below, so creation fails if that GUID
    /// is not registered. With ClassInterfaceType.None, no class interface is generated, and
    /// callers reach the members through the listed interfaces. ComSourceInterfaces names the
    /// interface whose events the object raises.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("Atalasoft.ImgX6Interop.__ImgX_Transforms\0\0")]
    [System.Runtime.InteropServices.GuidAttribute("CA8A6BE4-6305-4A54-8A56-893C24B188E5")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class ImgX_TransformsClass : Atalasoft.ImgX6Interop._ImgX_Transforms, ImgX_Transforms, __ImgX_Transforms_Event {
        
        /// <summary>
        /// The get_ name, SpecialName and a DispId shared with set_BackgroundColor make this pair
        /// one property to dispatch clients. InternalCall with extern means the runtime forwards
        /// the call to the COM object, and the returned interface pointer arrives wrapped as a
        /// managed object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1745027073)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Atalasoft.ImgX6Interop.ImgX_Color get_BackgroundColor();
        
        /// <summary>
        /// The setter must keep the getter's DispId, because late-bound callers use one id for both
        /// the get and the put. The value goes by ref with In and Out, so the caller must pass a
        /// variable, not an expression. Whatever the COM side writes back replaces that variable
        /// after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1745027073)]
        public virtual extern void set_BackgroundColor(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Color value);
        
        /// <summary>
        /// Every member passes UndoText as a BSTR. The DispIds from here down rise by one per
        /// method, and dispatch clients call by id, so each id must stay equal to the one in the
        /// COM type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        public virtual extern void Process(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// C# copies optional defaults into each call site. So Spin(10.0, 45.0) sends OffsetX 0,
        /// OffsetY 0 and UndoText "", with nothing decided inside this class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        public virtual extern void Spin(
                        [System.Runtime.InteropServices.InAttribute()] double MaxRadius, 
                        [System.Runtime.InteropServices.InAttribute()] double MaxAngleOffset, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetX = 0, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetY = 0, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Periods sits between MaxAngleOffset and the offsets, so positional order matters. For
        /// example, SpinWave(r, a, 2.0, 5) sets Periods to 2.0 and OffsetX to 5, and leaves OffsetY
        /// at 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        public virtual extern void SpinWave(
                        [System.Runtime.InteropServices.InAttribute()] double MaxRadius, 
                        [System.Runtime.InteropServices.InAttribute()] double MaxAngleOffset, 
                        [System.Runtime.InteropServices.InAttribute()] double Periods, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetX = 0, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetY = 0, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Lens takes only MaxRadius as a required argument. Lens(r) sends offsets of 0 and 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        public virtual extern void Lens(
                        [System.Runtime.InteropServices.InAttribute()] double MaxRadius, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetX = 0, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetY = 0, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Pinch takes Amount in the same slot where Spin takes MaxAngleOffset. A positional call
        /// written for one method still compiles against the other, so check argument meaning when
        /// switching calls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        public virtual extern void Pinch(
                        [System.Runtime.InteropServices.InAttribute()] double MaxRadius, 
                        [System.Runtime.InteropServices.InAttribute()] double Amount, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetX = 0, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetY = 0, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Random's only setting is a double Amount, followed by the optional UndoText.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        public virtual extern void Random(
                        [System.Runtime.InteropServices.InAttribute()] double Amount, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// The ImgX_TransformDirection value crosses to COM as its underlying integer. Offset1 and
        /// Offset2 have no defaults, so every call must supply both.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        public virtual extern void LineSlice(
                        [System.Runtime.InteropServices.InAttribute()] Atalasoft.ImgX6Interop.ImgX_TransformDirection Style, 
                        [System.Runtime.InteropServices.InAttribute()] int Offset1, 
                        [System.Runtime.InteropServices.InAttribute()] int Offset2, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// MaxOffset is an int here but a double in Wave. A fractional value such as 2.5 will not
        /// convert implicitly and must be cast, which drops the fraction.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        public virtual extern void ZigZag(
                        [System.Runtime.InteropServices.InAttribute()] Atalasoft.ImgX6Interop.ImgX_TransformDirection Style, 
                        [System.Runtime.InteropServices.InAttribute()] int MaxOffset, 
                        [System.Runtime.InteropServices.InAttribute()] double Periods, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Style uses the ImgX_WaveTransformStyles enum declared below, so only its named codes are
        /// offered to callers without a cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        public virtual extern void Wave(
                        [System.Runtime.InteropServices.InAttribute()] Atalasoft.ImgX6Interop.ImgX_WaveTransformStyles Style, 
                        [System.Runtime.InteropServices.InAttribute()] double MaxOffset, 
                        [System.Runtime.InteropServices.InAttribute()] double Periods, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// MaxRadius and Amount are ints here, while Spin, Lens and Pinch take MaxRadius as a
        /// double. Callers passing doubles need an explicit cast. DampenStyle crosses as the
        /// integer value of its enum.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        public virtual extern void Ripple(
                        [System.Runtime.InteropServices.InAttribute()] Atalasoft.ImgX6Interop.ImgX_RippleTransformStyles DampenStyle, 
                        [System.Runtime.InteropServices.InAttribute()] int MaxRadius, 
                        [System.Runtime.InteropServices.InAttribute()] int Amount, 
                        [System.Runtime.InteropServices.InAttribute()] double Periods, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetX = 0, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetY = 0, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Both offsets are optional. Offset(style) sends 0 and 0, and Offset(style, 5) moves only
        /// OffsetX.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        public virtual extern void Offset(
                        [System.Runtime.InteropServices.InAttribute()] Atalasoft.ImgX6Interop.ImgX_OffsetTransformStyles Style, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetX = 0, 
                        [System.Runtime.InteropServices.InAttribute()] int OffsetY = 0, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Style is a plain int rather than an enum. The compiler accepts any integer here, and
        /// which values have meaning is not stated in this declaration.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        public virtual extern void Wow(
                        [System.Runtime.InteropServices.InAttribute()] int Style, 
                        [System.Runtime.InteropServices.InAttribute()] int MaxRadius, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// SizeX and SizeY default to 3. Because defaults are copied into callers, editing the 3
        /// here reaches existing callers only once they are recompiled. Marble(0.5) sends 0.5, 3, 3
        /// and "".
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        public virtual extern void Marble(
                        [System.Runtime.InteropServices.InAttribute()] double Amount, 
                        [System.Runtime.InteropServices.InAttribute()] double SizeX = 3, 
                        [System.Runtime.InteropServices.InAttribute()] double SizeY = 3, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Perlin has the same parameter list and defaults as Marble. Only the DispId and name tell
        /// the two calls apart at the COM boundary.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        public virtual extern void Perlin(
                        [System.Runtime.InteropServices.InAttribute()] double Amount, 
                        [System.Runtime.InteropServices.InAttribute()] double SizeX = 3, 
                        [System.Runtime.InteropServices.InAttribute()] double SizeY = 3, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// BumpMapImage is passed by ref with In and Out, as for set_BackgroundColor. The caller
        /// must pass a variable holding the image, and the variable may refer to a different object
        /// after the call returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        public virtual extern void BumpMap(
                        [System.Runtime.InteropServices.InAttribute()] double Amount, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Image BumpMapImage, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Custom, like Process, takes only the optional UndoText. Any other settings it relies on
        /// cannot be passed through this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        public virtual extern void Custom(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
    }
    
    /// <summary>
    /// The GUID gives the enum its identity in the COM type information. Values cross to Wave as
    /// plain 32-bit integers.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("E9F56738-B833-4D65-A1BC-D69C88916597")]
    public enum ImgX_WaveTransformStyles {
        
        /// <summary>
        /// The codes are explicit and must match what the COM side expects. Renumbering any member
        /// changes which style an existing call selects.
        /// </summary>
        ixwtLeftToRightSine = 0,
        
        ixwtTopToBottomSine = 1,
        
        /// <summary>
        /// The codes pair a direction with a waveform: 0 and 1 are the sine forms, and 2 and 3
        /// repeat those directions with cosine.
        /// </summary>
        ixwtLeftToRightCosine = 2,
        
        ixwtTopToBottomCosine = 3,
    }
}
