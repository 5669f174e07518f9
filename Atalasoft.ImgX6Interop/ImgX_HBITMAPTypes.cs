/*
 * Lists two HBITMAP types, valued 0 and 1, that are passed across COM as plain integers.
 */
#pragma warning disable 108 // new keyword hiding

namespace Atalasoft.ImgX6Interop
{
   using System.Runtime.InteropServices;
   using System;
   

   // 
   // Enum ImgX_HBITMAPTypes  
   //

   [GuidAttribute("0CBBC664-2A9E-4034-8BB9-569A8621836B")]
   public enum ImgX_HBITMAPTypes
   {
      
      ixhbCreateDIBBitmap = 0,

      ixhbCreateDIBSection = 1,
   }
}
