/*
 * Declares the COM class for a collection of tags that can be checked, filled, enumerated, added
 * to, removed from and cleared. It raises events through the source interface named in
 * ComSourceInterfaces, a string listing interface names separated by null characters and ending in
 * a double null. The class implements IEnumerable through GetEnumerator, so a foreach over an
 * instance walks the COM collection.
 */
#pragma warning disable 108 // new keyword hiding

namespace Atalasoft.ImgX6Interop
{
   using System.Runtime.CompilerServices;
   using System.Runtime.InteropServices;
   using System;
   using System.Collections;
   

   // 
   // Class ImgX_IPTCClass  
   //

   [ComImportAttribute()]
   [GuidAttribute("CC09C356-E25A-4D4A-9B43-4D701EE84C2E")]
   [ClassInterfaceAttribute(ClassInterfaceType.None)]
   [ComSourceInterfacesAttribute("Atalasoft.ImgX6Interop.__ImgX_IPTC\0\0")]
   public class ImgX_IPTCClass : _ImgX_IPTC, ImgX_IPTC, __ImgX_IPTC_Event, IEnumerable
   {
      
      [DispId(1610809346)]
      public virtual extern bool ContainsIPTC();
      
      /// <summary>
      /// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the returned
      /// IEnumVARIANT as a .NET IEnumerator, which lets foreach work.
      /// </summary>
      [DispId(-4)]
      [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      public virtual extern IEnumerator GetEnumerator();
      
      [DispId(1610809348)]
      public virtual extern void PopulateStandardTags([Optional, DefaultParameterValue(false) , In] bool RemoveUnusedTags);
      
      [DispId(1610809352)]
      public virtual extern ImgX_IPTCTagIDs ConvertDescriptionToID([In, MarshalAs(UnmanagedType.BStr)] string Tag);
      
      /// <summary>
      /// Section defaults to 2 and is passed by ref in both directions, so the callee can write
      /// back a different value. Index defaults to 0.
      /// </summary>
      [DispId(1610809359)]
      public virtual extern bool Add([In] ImgX_IPTCTagIDs ID, [Optional, DefaultParameterValue(0) , In] int Index, [Optional, DefaultParameterValue(2) , In , Out] ref int Section, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string Description);
      [DispId(1610809360)]
      public virtual extern bool Remove([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_IPTCTag Tag);
      [DispId(1610809361)]
      public virtual extern void Clear();
   }
}
