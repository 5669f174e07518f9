/*
 * Names the nine merge modes, 0 to 8, that the alpha setters of ImgX_ChannelsClass take as
 * MergeType.
 */
using System;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop {
  [Guid("70FFBE03-4580-46B9-8563-5E50412014E9")]
  public enum ImgX_AlphaMergeTypes {
    ixmtReplace = 0,
    ixmtUseMostOpaque = 1,
    ixmtUseMostTransparent = 2,
    ixmtAdd = 3,
    ixmtSubtract = 4,
    ixmtLogicalAND = 5,
    ixmtLogicalOR = 6,
    ixmtLogicalXOR = 7,
    ixmtUseOriginal = 8,
  }
}
