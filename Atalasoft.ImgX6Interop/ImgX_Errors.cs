namespace Atalasoft.ImgX6Interop {
   /// <summary>
   /// ImgX_Errors Enumeration
   /// </summary>
   [System.Runtime.InteropServices.GuidAttribute("9E3764C8-6DB1-4917-A0E0-ED4A83E270C5")]
   public enum ImgX_Errors {
      
      /// <summary>
      /// ixeNoError 
      /// </summary>
      ixeNoError = -2147220852,
      
      /// <summary>
      /// ixeOutOfMemory 
      /// </summary>
      ixeOutOfMemory = -2147220851,
      
      /// <summary>
      /// ixeFileOpenError 
      /// </summary>
      ixeFileOpenError = -2147220850,
      
      /// <summary>
      /// ixeFileReadError 
      /// </summary>
      ixeFileReadError = -2147220849,
      
      /// <summary>
      /// ixeFileWriteError 
      /// </summary>
      ixeFileWriteError = -2147220848,
      
      /// <summary>
      /// ixeBadISParameter 
      /// </summary>
      ixeBadISParameter = -2147220847,
      
      /// <summary>
      /// ixeInvalidBMP 
      /// </summary>
      ixeInvalidBMP = -2147220846,
      
      /// <summary>
      /// ixeCompressedBMP 
      /// </summary>
      ixeCompressedBMP = -2147220845,
      
      /// <summary>
      /// ixeInvalidGIF 
      /// </summary>
      ixeInvalidGIF = -2147220844,
      
      /// <summary>
      /// ixeInvalidJPG 
      /// </summary>
      ixeInvalidJPG = -2147220843,
      
      /// <summary>
      /// ixeDeviceContextErr 
      /// </summary>
      ixeDeviceContextErr = -2147220842,
      
      /// <summary>
      /// ixeGetDIBitsErr 
      /// </summary>
      ixeGetDIBitsErr = -2147220841,
      
      /// <summary>
      /// ixeDisabledGIF 
      /// </summary>
      ixeDisabledGIF = -2147220840,
      
      /// <summary>
      /// ixeResourceNotFound 
      /// </summary>
      ixeResourceNotFound = -2147220839,
      
      /// <summary>
      /// ixeOperationAborted 
      /// </summary>
      ixeOperationAborted = -2147220838,
      
      /// <summary>
      /// ixeInvalidPNG 
      /// </summary>
      ixeInvalidPNG = -2147220837,
      
      /// <summary>
      /// ixePNGCreateError 
      /// </summary>
      ixePNGCreateError = -2147220836,
      
      /// <summary>
      /// ixeInternalError 
      /// </summary>
      ixeInternalError = -2147220835,
      
      /// <summary>
      /// ixeFontError 
      /// </summary>
      ixeFontError = -2147220834,
      
      /// <summary>
      /// ixeTIFError 
      /// </summary>
      ixeTIFError = -2147220833,
      
      /// <summary>
      /// ixeInvalidTIF 
      /// </summary>
      ixeInvalidTIF = -2147220832,
      
      /// <summary>
      /// ixeNoTIFLZW 
      /// </summary>
      ixeNoTIFLZW = -2147220831,
      
      /// <summary>
      /// ixeInvalidPCX 
      /// </summary>
      ixeInvalidPCX = -2147220830,
      
      /// <summary>
      /// ixeCrtCmpBmpFail 
      /// </summary>
      ixeCrtCmpBmpFail = -2147220829,
      
      /// <summary>
      /// ixeNoLines 
      /// </summary>
      ixeNoLines = -2147220828,
      
      /// <summary>
      /// ixeGetDIBitsErr2 
      /// </summary>
      ixeGetDIBitsErr2 = -2147220827,
      
      /// <summary>
      /// ixeOperationNotSupported 
      /// </summary>
      ixeOperationNotSupported = -2147220826,
      
      /// <summary>
      /// ixeInvalidWMF 
      /// </summary>
      ixeInvalidWMF = -2147220825,
      
      /// <summary>
      /// ixeBitDepthMismatch 
      /// </summary>
      ixeBitDepthMismatch = -2147220824,
      
      /// <summary>
      /// ixeBITBLTFailed 
      /// </summary>
      ixeBITBLTFailed = -2147220823,
      
      /// <summary>
      /// ixeBufferTooSmall 
      /// </summary>
      ixeBufferTooSmall = -2147220822,
      
      /// <summary>
      /// ixeTooManyColors 
      /// </summary>
      ixeTooManyColors = -2147220821,
      
      /// <summary>
      /// ixeInvalidTGA 
      /// </summary>
      ixeInvalidTGA = -2147220820,
      
      /// <summary>
      /// ixeNoTGAThumbnail 
      /// </summary>
      ixeNoTGAThumbnail = -2147220819,
      
      /// <summary>
      /// ixeInvalidGIFVersion 
      /// </summary>
      ixeInvalidGIFVersion = -2147220818,
      
      /// <summary>
      /// ixeCreateDIBitmapFailed 
      /// </summary>
      ixeCreateDIBitmapFailed = -2147220817,
      
      /// <summary>
      /// ixeLZWNotActivated 
      /// </summary>
      ixeLZWNotActivated = -2147220816,
      
      /// <summary>
      /// ixeSelectObjectFailed 
      /// </summary>
      ixeSelectObjectFailed = -2147220815,
      
      /// <summary>
      /// ixeBadManager 
      /// </summary>
      ixeBadManager = -2147220814,
      
      /// <summary>
      /// ixeObsolete 
      /// </summary>
      ixeObsolete = -2147220813,
      
      /// <summary>
      /// ixeCreateDIBSection 
      /// </summary>
      ixeCreateDIBSection = -2147220812,
      
      /// <summary>
      /// ixeSetWinMetaFileBits 
      /// </summary>
      ixeSetWinMetaFileBits = -2147220811,
      
      /// <summary>
      /// ixeGetWinMetaFileBits 
      /// </summary>
      ixeGetWinMetaFileBits = -2147220810,
      
      /// <summary>
      /// ixeBadPAXPassword 
      /// </summary>
      ixeBadPAXPassword = -2147220809,
      
      /// <summary>
      /// ixeInvalidPAX 
      /// </summary>
      ixeInvalidPAX = -2147220808,
      
      /// <summary>
      /// ixeNoSupport 
      /// </summary>
      ixeNoSupport = -2147220807,
      
      /// <summary>
      /// ixeInvalidPSD 
      /// </summary>
      ixeInvalidPSD = -2147220806,
      
      /// <summary>
      /// ixeInvalidPSDSubFormat 
      /// </summary>
      ixeInvalidPSDSubFormat = -2147220805,
      
      /// <summary>
      /// ixeBadDescryption 
      /// </summary>
      ixeBadDescryption = -2147220804,
      
      /// <summary>
      /// ixeBadEncryption 
      /// </summary>
      ixeBadEncryption = -2147220803,
      
      /// <summary>
      /// ixeCompressionFailed 
      /// </summary>
      ixeCompressionFailed = -2147220802,
      
      /// <summary>
      /// ixeDecompressionFailed 
      /// </summary>
      ixeDecompressionFailed = -2147220801,
      
      /// <summary>
      /// ixeInvalidTLA 
      /// </summary>
      ixeInvalidTLA = -2147220800,
      
      /// <summary>
      /// ixeInvalidWBMP 
      /// </summary>
      ixeInvalidWBMP = -2147220799,
      
      /// <summary>
      /// ixeUnsupportedTIFTag 
      /// </summary>
      ixeUnsupportedTIFTag = -2147220798,
      
      /// <summary>
      /// ixeNoThreadLocaleStorage 
      /// </summary>
      ixeNoThreadLocaleStorage = -2147220797,
      
      /// <summary>
      /// ixeInvalidEXIFFormat 
      /// </summary>
      ixeInvalidEXIFFormat = -2147220796,
      
      /// <summary>
      /// ixeNoEXIFString 
      /// </summary>
      ixeNoEXIFString = -2147220795,
      
      /// <summary>
      /// ixeInvalidIPTC 
      /// </summary>
      ixeInvalidIPTC = -2147220794,
      
      /// <summary>
      /// ixeNoIPTCTag 
      /// </summary>
      ixeNoIPTCTag = -2147220793,
      
      /// <summary>
      /// ixePngInterlaced 
      /// </summary>
      ixePngInterlaced = -2147220792,
      
      /// <summary>
      /// ixeNonConvexPoly 
      /// </summary>
      ixeNonConvexPoly = -2147220791,
      
      /// <summary>
      /// ixeNoXFormPoly 
      /// </summary>
      ixeNoXFormPoly = -2147220790,
      
      /// <summary>
      /// ixeInvalidPCD 
      /// </summary>
      ixeInvalidPCD = -2147220789,
      
      /// <summary>
      /// ixePCDIndex 
      /// </summary>
      ixePCDIndex = -2147220788,
      
      /// <summary>
      /// ixeInvalidParameter 
      /// </summary>
      ixeInvalidParameter = 5,
      
      /// <summary>
      /// ixeUnknownImage 
      /// </summary>
      ixeUnknownImage = -2147220596,
      
      /// <summary>
      /// ixeNoClipBoardBitmap 
      /// </summary>
      ixeNoClipBoardBitmap = -2147220595,
      
      /// <summary>
      /// ixeInvalidInternetConnection 
      /// </summary>
      ixeInvalidInternetConnection = -2147220594,
      
      /// <summary>
      /// ixeReadURL 
      /// </summary>
      ixeReadURL = -2147220594,
      
      /// <summary>
      /// ixeReadURL2 
      /// </summary>
      ixeReadURL2 = -2147220593,
      
      /// <summary>
      /// ixeInvalidURL 
      /// </summary>
      ixeInvalidURL = -2147220592,
      
      /// <summary>
      /// ixeHTTPError 
      /// </summary>
      ixeHTTPError = -2147220591,
      
      /// <summary>
      /// ixeInvalidUserOrPass 
      /// </summary>
      ixeInvalidUserOrPass = -2147220590,
      
      /// <summary>
      /// ixeClientCertificateNeeded 
      /// </summary>
      ixeClientCertificateNeeded = -2147220589,
   }
}
