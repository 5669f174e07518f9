/*
 * Selects channels by bit, with red 1, green 2 and blue 4.
 */
using System;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop {
  [Guid("1072BEEE-E41C-45EE-9FE4-0042791ACE0C")]
  public enum ImgX_ColorChannels {
    ixcBlack = 0,
    ixcRED = 1,
    ixcGREEN = 2,
    ixcYellow = 3,
    ixcBLUE = 4,
    ixcMagenta = 5,
    ixcCyan = 6,
    ixcAll = 7,
    /// <summary>
    /// Shares 7 with ixcAll, so the two names mean one value.
    /// </summary>
    ixcWhite = 7,
  }
}
