/*
 * Declares the COM class for an indexed set of gradient colors. The Color accessors read and write
 * one entry by Index, Add inserts a color with a Percent, and Remove drops one by Index. Simple
 * takes two colors and Rainbow takes none. Each member is extern, so the runtime forwards calls to
 * the COM object.
 */
#pragma warning disable 108 // new keyword hiding

namespace Atalasoft.ImgX6Interop
{
   using System.Runtime.InteropServices;
   using System;
   

   // 
   // Class ImgX_GradientColorsClass  
   //

   [ComImportAttribute()]
   [GuidAttribute("C0DDC4D7-5D52-471D-8CFF-A2349A8DF614")]
   [ClassInterfaceAttribute(ClassInterfaceType.None)]
   [TypeLibTypeAttribute((short)2)]
   public class ImgX_GradientColorsClass : _ImgX_GradientColors, ImgX_GradientColors
   {
      
      [DispId(1745027074)]
      [return: MarshalAs(UnmanagedType.Interface)]
      public virtual extern ImgX_Color get_Color([In] int Index);
      /// <summary>
      /// Pairs with get_Color under DispId 1745027074 as one indexed property. The color is passed
      /// by ref, so the callee may replace the caller's object.
      /// </summary>
      [DispId(1745027074)]
      public virtual extern void set_Color([In] int Index, [In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color p1);
      
      [DispId(1610809347)]
      public virtual extern void Add([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [In] Double Percent);
      
      [DispId(1610809348)]
      public virtual extern void Remove([In] int Index);
      
      [DispId(1610809349)]
      public virtual extern void Simple([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color1, [In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color2);
      
      [DispId(1610809350)]
      public virtual extern void Rainbow();
   }
}
