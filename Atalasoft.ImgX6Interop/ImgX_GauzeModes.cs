/*
 * Lists five gauze modes numbered 0 to 4. These integers are the values that cross the COM
 * boundary.
 */
#pragma warning disable 108 // new keyword hiding

namespace Atalasoft.ImgX6Interop
{
   using System.Runtime.InteropServices;
   using System;
   

   // 
   // Enum ImgX_GauzeModes  
   //

   [GuidAttribute("078F8671-01DC-43E1-AD76-E597B1152AAD")]
   public enum ImgX_GauzeModes
   {
      
      ixgmDesaturated = 0,

      ixgmHighContrastForeground = 1,

      ixgmFullColor = 2,

      ixgmMax = 3,

      ixgmMin = 4,
   }
}
