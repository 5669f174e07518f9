/*
 * Declares the creatable COM font class, whose only members written out are the BackColor
 * accessors, and an enumeration of font weights numbered 0 through 9.
 */
#pragma warning disable 108 // new keyword hiding

namespace Atalasoft.ImgX6Interop
{
   using System.Runtime.InteropServices;
   using System;
   

   // 
   // Class ImgX_FontClass  
   //

   [ComImportAttribute()]
   [GuidAttribute("23741BEB-6EB2-4634-AE5C-CA52FABBDE82")]
   [ClassInterfaceAttribute(ClassInterfaceType.None)]
   [TypeLibTypeAttribute((short)2)]
   public class ImgX_FontClass : _ImgX_Font, ImgX_Font
   {
      
      [DispId(1745027082)]
      [return: MarshalAs(UnmanagedType.Interface)]
      public virtual extern ImgX_Color get_BackColor();
      /// <summary>
      /// Shares DispId 1745027082 with the getter, as a COM property's get and put do. The ref
      /// parameter lets the callee replace the caller's color object.
      /// </summary>
      [DispId(1745027082)]
      public virtual extern void set_BackColor([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color p0);
   }
   // 
   // Enum ImgX_FontWeights  
   //

   [GuidAttribute("288072C7-9E65-4643-AC78-6CD90B52C473")]
   public enum ImgX_FontWeights
   {
      
      /// <summary>
      /// Zero is also the value of an uninitialized ImgX_FontWeights field.
      /// </summary>
      ixfwDontCare = 0,

      ixfwThin = 1,

      ixfwExtraLight = 2,

      ixfwLight = 3,

      ixfwNormal = 4,

      ixfwMedium = 5,

      ixfwSemiBold = 6,

      ixfwBold = 7,

      ixfwExtraBold = 8,

      ixfwHeavy = 9,
   }
}
