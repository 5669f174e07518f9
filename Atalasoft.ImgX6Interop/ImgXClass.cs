/*
 * Wraps a creatable COM object so managed code can reach its undo and redo calls, its registration
 * calls and its Image and BackgroundColor properties. Each member is an extern stub whose body the
 * runtime supplies by forwarding the call to the COM object, with strings crossing as BSTRs and
 * objects as interface pointers. Events are raised through the __ImgX source interface.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop {
  /// <summary>
  /// The GUID picks the COM class that is created on new, and ClassInterfaceType.None means callers
  /// see only the listed interfaces, not a generated class interface.
  /// </summary>
  [ComImport()]
  [Guid("76F61208-6A7F-402E-BAE5-40C9562AA893")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ClassInterface(ClassInterfaceType.None)]
  [ComSourceInterfaces(typeof(Atalasoft.ImgX6Interop.__ImgX))]
  public class ImgXClass : _ImgX, ImgX, __ImgX_Event {
  
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809393)]
    public virtual extern void ConserveMemory();

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809394)]
    public virtual extern void UndoAddLevel(
      [In] [MarshalAs(UnmanagedType.BStr)] string UndoText);

    /// <summary>
    /// SpecialName marks this as a property accessor, and callers that omit RedoItem pass 0.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.BStr)]
    [DispId(1745027112)]
    [SpecialName]
    public virtual extern string get_RedoText([ In] int RedoItem = 0); 

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809400)]
    public virtual extern void Undo();

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809401)]
    public virtual extern void Redo();

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809406)]
    public virtual extern void RegisterLZW(
      [In] [MarshalAs(UnmanagedType.BStr)] string LZW_Unlock_Code);

    /// <summary>
    /// The bool comes back as the call's result, and both strings only go in.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809407)]
    public virtual extern bool Register( 
      [In] [MarshalAs(UnmanagedType.BStr)] string UserName,
      [In] [MarshalAs(UnmanagedType.BStr)] string RegCode);

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [DispId(1745027106)]
    [SpecialName]
    public virtual extern ImgX_Image get_Image();

    /// <summary>
    /// Shares DispId 1745027106 with get_Image, so the two form one property; the value goes by
    /// reference in and out, so the COM side may replace the caller's variable.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1745027106)]
    [SpecialName]
    public virtual extern void set_Image(
      [In] [Out] [MarshalAs(UnmanagedType.Interface)] 
      ref ImgX_Image p0);

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [DispId(1745027096)]
    [SpecialName]
    public virtual extern ImgX_Color get_BackgroundColor();

    /// <summary>
    /// Pairs with get_BackgroundColor under DispId 1745027096 and, like set_Image, passes the
    /// colour by reference.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1745027096)]
    [SpecialName]
    public virtual extern void set_BackgroundColor(
      [In] [Out] [MarshalAs(UnmanagedType.Interface)] 
      ref ImgX_Color p0);
  }
}
