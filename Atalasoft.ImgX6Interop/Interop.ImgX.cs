/*
 * Declares the managed view of the dual COM interface ImgX___v0, through which .NET code drives an
 * image component by way of the runtime's COM interop. It covers undo and redo bookkeeping, memory
 * queries, read-only accessors that hand out further component objects (Channels, Draw, Effects
 * and the rest), and many read/write options named after image formats such as BMP, PNG, JPG, TIF
 * and WMF. Every member has no managed body, so each call crosses into the COM object. Strings
 * cross as BSTRs and object-valued members as interface pointers. Vtable slots follow declaration
 * order and DispIds serve late binding, so members must not be reordered, removed or renumbered.
 */
namespace Atalasoft.ImgX6Interop {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security;
    
    
    /// <summary>
    /// The Guid is the interface ID the runtime passes to QueryInterface when a COM object's
    /// wrapper is cast to this interface. ComImport means no managed class implements it, and with
    /// no InterfaceType attribute the runtime treats it as dual, matching the FDual type-library
    /// flag.
    /// </summary>
    [Guid("6898C45C-2E05-45D7-9F76-1F88CE7D2E05")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDual)]
    public interface ImgX___v0 {
        
        /// <summary>
        /// Takes and returns nothing. A failing HRESULT from the component surfaces as an
        /// exception, because these declarations do not use PreserveSig.
        /// </summary>
        [DispId(1610809393)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ConserveMemory();
        
        /// <summary>
        /// Read-only. FNonBrowsable only hides the getter from object browsers; it stays callable
        /// through both the vtable and its DispId.
        /// </summary>
        [DispId(1745027119)]
        bool IsEmpty {
            [DispId(1745027119)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1745027118)]
        int MemoryUse {
            [DispId(1745027118)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// The text is marshaled as a BSTR and marked In, so nothing the callee does to it is
        /// copied back to the caller.
        /// </summary>
        [DispId(1610809394)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UndoAddLevel([In(), MarshalAs(UnmanagedType.BStr)] string UndoText);

        /// <summary>
        /// Getter and setter share one DispId; late-bound callers pick property-get or property-put
        /// through the IDispatch invoke flags, not through separate ids.
        /// </summary>
        [DispId(1745027117)]
        bool IsChanged {
            [DispId(1745027117)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027117)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// DispId 0 is the standard default-member id, so late-bound clients that read the object
        /// itself as a value get Info. The getter is also flagged hidden in the type library.
        /// </summary>
        [DispId(0)]
        string Info {
            [DispId(0)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Undos and Redos are plain integer reads; nothing on the managed side checks or caches
        /// them, so each read asks the component again.
        /// </summary>
        [DispId(1745027116)]
        int Undos {
            [DispId(1745027116)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1745027115)]
        int Redos {
            [DispId(1745027115)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Read/write integer with no range check in this declaration; any value the component
        /// rejects comes back as an exception raised from its HRESULT.
        /// </summary>
        [DispId(1745027114)]
        int UndoLevels {
            [DispId(1745027114)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027114)]
            [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// IndexerName makes this C# indexer show up to reflection and other .NET languages as a
        /// parameterized property called UndoText. Its index defaults to 0, so languages that honor
        /// optional arguments may omit it.
        /// </summary>
        [IndexerName("UndoText")]
        [DispId(1745027113)]
        string this[[In()] int UndoItem = 0] {
            [DispId(1745027113)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// An interface cannot declare a second indexer with the same int parameter list, so redo
        /// text is reached by calling this method directly rather than through an indexer. Its
        /// argument also defaults to 0.
        /// </summary>
        [DispId(1745027112)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_RedoText([In()] int RedoItem = 0);
        
        /// <summary>
        /// Undo and Redo take no arguments and return nothing; their effect can only be observed
        /// through the other members, such as the Undos and Redos counts.
        /// </summary>
        [DispId(1610809400)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Undo();
        
        [DispId(1610809401)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Redo();
        
        /// <summary>
        /// The code string crosses as an In-only BSTR, and any failure surfaces only as an
        /// exception because the method returns void.
        /// </summary>
        [DispId(1610809406)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RegisterLZW([In(), MarshalAs(UnmanagedType.BStr)] string LZW_Unlock_Code);
        
        /// <summary>
        /// In COM interop a bool return is marshaled as a VARIANT_BOOL by default, so the
        /// component's two-byte true or false becomes a managed bool.
        /// </summary>
        [DispId(1610809407)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Register([In(), MarshalAs(UnmanagedType.BStr)] string UserName, [In(), MarshalAs(UnmanagedType.BStr)] string RegCode);
        
        /// <summary>
        /// Each accessor in this group is read-only and returns an interface pointer that the
        /// runtime wraps in a runtime callable wrapper; callers get a managed reference to a COM
        /// object.
        /// </summary>
        [DispId(1745027110)]
        ImgX_Channels Channels {
            [DispId(1745027110)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(1745027109)]
        ImgX_Draw Draw {
            [DispId(1745027109)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(1745027108)]
        ImgX_Effects Effects {
            [DispId(1745027108)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(1745027107)]
        ImgX_Export Export {
            [DispId(1745027107)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Image is declared as a get_/set_ method pair sharing DispId 1745027106 rather than as a
        /// property. The setter takes its argument by ref, which a C# property setter cannot do.
        /// </summary>
        [DispId(1745027106)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ImgX_Image get_Image();

        /// <summary>
        /// Because the parameter is [In, Out] ref, the caller must pass a variable. If the callee
        /// writes a different interface pointer back, that variable then refers to the new object.
        /// </summary>
        [DispId(1745027106)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_Image([In(), MarshalAs(UnmanagedType.Interface)] [Out()] ref ImgX_Image p0);

        [DispId(1745027105)]
        ImgX_Import Import {
            [DispId(1745027105)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(1745027104)]
        ImgX_Render Render {
            [DispId(1745027104)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(1745027103)]
        ImgX_Support Support {
            [DispId(1745027103)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(1745027102)]
        ImgX_Images Images {
            [DispId(1745027102)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(1745027101)]
        ImgX_Filters Filters {
            [DispId(1745027101)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(1745027100)]
        ImgX_Transforms Transforms {
            [DispId(1745027100)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(1745027099)]
        bool AlphaAutoFlattenOnSave {
            [DispId(1745027099)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027099)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027098)]
        bool AlphaUseBackColor {
            [DispId(1745027098)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027098)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Unlike Image, BackgroundImage is an ordinary property whose setter passes the interface
        /// In only, so the caller's reference is never replaced.
        /// </summary>
        [DispId(1745027097)]
        ImgX_Image BackgroundImage {
            [DispId(1745027097)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;

            [DispId(1745027097)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In(), MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// BackgroundColor follows the same explicit get_/set_ pattern as Image, with the setter
        /// again taking the color object by ref.
        /// </summary>
        [DispId(1745027096)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ImgX_Color get_BackgroundColor();
        
        /// <summary>
        /// Pass a variable; after the call it holds whatever interface pointer the component left
        /// in it.
        /// </summary>
        [DispId(1745027096)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_BackgroundColor([In(), MarshalAs(UnmanagedType.Interface)] [Out()] ref ImgX_Color p0);
        
        /// <summary>
        /// This run of format options is plain get/set pairs whose setters send their value In
        /// only; no managed code validates or links them.
        /// </summary>
        [DispId(1745027095)]
        bool BMPUseRLECompression {
            [DispId(1745027095)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027095)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027094)]
        int DitherErrorMax {
            [DispId(1745027094)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027094)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Enum-typed members cross as their underlying integer. A C# enum variable can hold a
        /// value outside its named members, and such a value is passed through unchanged, so the
        /// component decides whether to accept it.
        /// </summary>
        [DispId(1745027093)]
        ImgX_HBITMAPTypes HBITMAPType {
            [DispId(1745027093)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027093)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027092)]
        bool PNGInterlaced {
            [DispId(1745027092)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027092)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027091)]
        bool JPGConcatKey {
            [DispId(1745027091)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027091)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027090)]
        ImgX_JPGDCT JPGDCT {
            [DispId(1745027090)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027090)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027089)]
        bool JPGProgressive {
            [DispId(1745027089)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027089)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// No range is enforced in the managed layer; whatever quality value is set goes straight
        /// to the component.
        /// </summary>
        [DispId(1745027088)]
        int JPGQuality {
            [DispId(1745027088)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027088)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027087)]
        int JPGSmoothing {
            [DispId(1745027087)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027087)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Doubles cross as eight-byte floating-point values in both directions with no conversion.
        /// </summary>
        [DispId(1745027086)]
        double PNGGammaRead {
            [DispId(1745027086)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027086)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027085)]
        double PNGGammaWrite {
            [DispId(1745027085)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027085)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027084)]
        ImgX_TIFCompressionTypes TIFCompression {
            [DispId(1745027084)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027084)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Getter and setter both use BSTR. On a get, the runtime copies the returned BSTR into a
        /// managed string and then frees the native copy.
        /// </summary>
        [DispId(1745027083)]
        string TLAPassword {
            [DispId(1745027083)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;

            [DispId(1745027083)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In(), MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// WMFDefaultWidth, WMFDefaultHeight and WMFForceDefaultDims are independent integer and
        /// boolean properties here; any interplay between them happens inside the component.
        /// </summary>
        [DispId(1745027082)]
        int WMFDefaultWidth {
            [DispId(1745027082)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027082)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027081)]
        int WMFDefaultHeight {
            [DispId(1745027081)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027081)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027080)]
        bool WMFForceDefaultDims {
            [DispId(1745027080)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027080)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027079)]
        bool WMFPlaceable {
            [DispId(1745027079)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027079)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027078)]
        bool JPGFormatTags {
            [DispId(1745027078)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027078)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027077)]
        bool UpdateOnFileSave {
            [DispId(1745027077)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027077)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027076)]
        ImgX_JPGMarkerTypes JPGMarkersToSave {
            [DispId(1745027076)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027076)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// FireProgressEvent and FireChangedEvent are ordinary boolean properties and, unlike
        /// IsChanged, carry no TypeLibFunc flags, so type-library browsers list them.
        /// </summary>
        [DispId(1745027075)]
        bool FireProgressEvent {
            [DispId(1745027075)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027075)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027074)]
        bool FireChangedEvent {
            [DispId(1745027074)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1745027074)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027073)]
        bool AntialiasDisplay {
            [DispId(1745027073)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027073)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(1745027072)]
        ImgX_PCDResolution PCDResolution {
            [DispId(1745027072)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027072)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// This property's DispId is higher than the ones declared just above it, but its vtable
        /// slot comes from its position in the declaration, not from the DispId value. Inserting
        /// new members above it would shift the slots that early-bound calls rely on.
        /// </summary>
        [DispId(1745027137)]
        ImgX_InternetOptionFlags InternetOptionFlags {
            [DispId(1745027137)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027137)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// The last member; its getter and setter share one DispId like the others, and its setter
        /// passes the boolean In only.
        /// </summary>
        [DispId(1745027136)]
        bool InternetHideErrorDialog {
            [DispId(1745027136)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;

            [DispId(1745027136)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
    }
}
