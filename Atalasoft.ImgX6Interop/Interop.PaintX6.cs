using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop
{

    #region Enumerations

    /// <summary>	
    /// Specifies the types of IPTC tags.
    /// </summary>
    [
        Guid("FFEFBAAF-FE38-4AF3-92E6-CCE8D18DCA81")
    ]
    public enum ImgX_IPTCTagIDs
    {
        /// <summary>	
        /// This is the title of the image. In IPTC Data Format 
        /// Specification Version 4.1, this is referred to in the “ObjectAttribute” RecordType:ObjectTitle.
        /// </summary>
        ixitOriginObjectName                = 5,
   
        /// <summary>	
        /// The format of the category field is NAA and is defined by NAA form TXT1368-81.
        /// </summary>
        ixitCategory                        = 20,
    
        /// <summary>	
        /// The descriptions of subjects, events, or features in the image.
        /// </summary>
        ixitKeyword                         = 25,

        /// <summary>	
        /// Information about image handling.
        /// </summary>
        ixitSpecialInstructions             = 40,

        /// <summary>	
        /// The date the intellectual content of the image was 
        /// first provided, in CCYYMMDD format (century, year, month, and day).
        /// </summary>
        ixitDateString                      = 55,

        /// <summary>	
        /// The creator of the image.
        /// </summary>
        ixitByline                          = 80,
   
        /// <summary>	
        /// The title of the creator of the image.
        /// </summary>
        ixetBylineTitle                     = 85,
    
        /// <summary>		
        /// The city of the intellectual content of the image.
        /// </summary>
        ixitCity                            = 90,

        /// <summary>	
        /// The state of the intellectual content of the image. Fully spell out the state.	
        /// </summary>
        ixitStateProvince                   = 95,

        /// <summary>	
        /// The country of the intellectual content of the image.
        /// </summary>
        ixitCountry                         = 101,

        /// <summary>	
        /// The job ID of the image.
        /// </summary>
        ixitOriginalTransmissionReference   = 103,

        /// <summary>	
        /// The headline of the image.
        /// </summary>		
        ixitCaptionHeadline                 = 105,

        /// <summary>	
        /// The source of the contents of the image.
        /// </summary>
        ixitCredit                          = 110,
    
        /// <summary>	
        /// The source of the image.
        /// </summary>
        ixitSource                          = 115,

        /// <summary>	
        /// Copyright of the image.
        /// </summary>
        ixitCopyright                       = 116,

        /// <summary>	
        /// Description of the content of the image.
        /// </summary>
        ixitCaption                         = 120,
        
        /// <summary>	
        /// Contains authors of the image
        /// </summary>
        ixitCaptionWriter                   = 122
    }

    /// <summary>	
    /// Specifies the type of images that can be returned by an interface property.
    /// </summary>
    [
        Guid("B10A1FA7-5111-4120-901B-5772934BDDDC")
    ]
    public enum ImgX_ImageTypes
    {
        /// <summary>	
        ///  1-bpp indexed color. This is a palette bitmap.
        /// </summary>
        ixitPalette_1           = 0,

        /// <summary>	
        /// 8-bpp indexed color. This is a palette bitmap. 
        /// </summary>
        ixitPalette_8           = 1,

        /// <summary>	
        /// 8-bpp indexed color, with alpha. This is a palette bitmap.
        /// </summary>
        ixitPalWithPalAlpha_8   = 2,

        /// <summary>	
        /// 8-bpp indexed color, grayscale. This is an 8-bit bitmap.
        /// </summary>
        ixitGrayscale_8         = 3,

        /// <summary>	
        /// 8-bpp indexed color, grayscale, with alpha. This is a 16-bit bitmap.
        /// </summary>
        ixitGrayscaleWithAlpha_16   = 4,

        /// <summary>	
        /// 24-bpp full color. This is a 24-bit bitmap.
        /// </summary>
        ixitRGB_24                  = 5,

        /// <summary>	
        /// 24-bpp full color with alpha channel. This is a 32-bit bitmap.
        /// </summary>
        ixitRGBWithAlphaChannel_32  = 6
    }

    #endregion Enumerations

    #region Interfaces and structures

    /// <summary>	
    /// Represents a IPTC tag in an image.
    /// </summary>
    [
        TypeLibType(TypeLibTypeFlags.FDispatchable),
        Guid("83B96AD4-1AB9-4BFA-9A9A-1F5AC7545278"),
        ComImport
    ]
    public interface ImgX_IPTCTag___v0
    {
        /// <summary>	
        /// Gets the IPTC tag ID as an <see cref="T:ImgXTag IPTC Tags">ImgXTag ID value</see>.
        /// </summary>
        /// <value>an <see cref="T:ImgXTag IPTC Tags">ImgXTag ID value</see> that identifies the type of IPTC tag. 
        /// Default is ixitOriginObjectName.</value>		
        [DispId(1745027075)]
        ImgX_IPTCTagIDs ID
        {
            // The get accessor repeats the property's DispId so the property and its accessor bind
            // to the same dispatch member.
            [DispId(1745027075)]
            get;
        }

        /// <summary>	
        /// Gets or sets the text of the IPTC tag. This property can be in the range of 1 to 2000 characters.
        /// </summary>
        /// <value>A string that contains the body of the IPTC tag.</value>		
        [DispId(1745027074)]
        string Text
        {
            // Strings cross the COM boundary as BSTRs in both directions; the getter and setter
            // must keep the same marshaling and DispId.
            [DispId(1745027074)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;

            [DispId(1745027074)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>	
        /// Gets the description of the IPTC tag.
        /// </summary>
        /// <value>A string that contains the description of the IPTC tag.</value>		
        [DispId(1745027073)]
        string Description
        {
            [DispId(1745027073)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>	
        /// Gets the IPTC tag number as a tag index. Some tags have more than one unique 
        /// tag for the same type. For example, there are multiple keyword tags. This property
        /// identifies the specific tag of the tag type.
        /// </summary>
        /// <value>An integer that represents the position of an instance of the IPTC tag when there are more than 1 tags for the same type.</value>		
        [DispId(1745027072)]
        int Index
        {
            [DispId(1745027072)]
            get;
        }

        /// <summary>	
        /// Gets the IPTC tag section. There are two IPTC data sections. Section 1 defines the
        /// document version, object type, and other envelope tags. Section 2 stores information 
        /// about the image.
        /// </summary>
        /// <value>An integer that specifies the tag section of the tag.</value>		
        [DispId(1745027076)]
        int Section
        {
            [DispId(1745027076)]
            get;
        }
    }
    #endregion


    /// <summary>
    /// Dispatch interface over the IPTC tags of an image. It is also IEnumerable, so the tags can
    /// be walked with foreach through the enumerator declared below.
    /// </summary>
    [
        ComImport,
        Guid("1978CBC6-E774-423D-AE8C-7937B15A609B"),
        TypeLibType(TypeLibTypeFlags.FDispatchable)
    ]
    public interface ImgX_IPTC___v0 : 
        System.Collections.IEnumerable
    {
        [
            DispId(1610809346)
        ]
        bool ContainsIPTC();
    
        /// <summary>
        /// DispId 0 makes this the default member, so the indexer maps to the component's default
        /// property. Index selects among several tags of the same ID, such as multiple keywords,
        /// and defaults to 0, the first instance.
        /// </summary>
        [
            DispId(0)
        ]
        ImgX_IPTCTag this[[In] ImgX_IPTCTagIDs ID, [In] int Index = 0] 
        {
            [
                DispId(0)
            ]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Enumeration is delegated to the framework's EnumeratorToEnumVariantMarshaler, which
        /// wraps the component's IEnumVARIANT as a .NET IEnumerator; this is what lets foreach work
        /// over the tags. The "new" keyword hides IEnumerable.GetEnumerator so the marshaler
        /// attribute applies, and DispId -4 is the standard DISPID_NEWENUM the component answers
        /// for enumeration.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [
            DispId(-4)
        ]
        new System.Collections.IEnumerator GetEnumerator();
    
        [
            DispId(1745027072)
        ]
        int Count
        {
            [
                DispId(1745027072)
            ]
            get;
        }

        /// <summary>
        /// RemoveUnusedTags defaults to false, so a call without the argument removes no tags.
        /// </summary>
        [
            DispId(1610809348)
        ]
        void PopulateStandardTags([In] bool RemoveUnusedTags = false);
        [
            DispId(1610809352)
        ]
        ImgX_IPTCTagIDs ConvertDescriptionToID([In, MarshalAs(UnmanagedType.BStr)] string Tag);
        /// <summary>
        /// Section is passed by reference and defaults to 2, the section that stores information
        /// about the image; the component may write a different value back through it. Index
        /// defaults to 0 and Description to an empty string, so callers of the late-bound COM
        /// method can omit them.
        /// </summary>
        [DispId(1610809359)]
        bool Add(
            [In] 
            ImgX_IPTCTagIDs ID,
            [In, Optional, DefaultParameterValue(0)] int Index,
            [In, Out, Optional, DefaultParameterValue(2)] ref int Section,
            [In, MarshalAs(UnmanagedType.BStr)] string Description = "");

        /// <summary>
        /// The tag is passed by reference, so the component may replace or release the caller's
        /// reference; do not rely on the variable still holding the same object after the call.
        /// </summary>
        [
            DispId(1610809360)
        ]
        bool Remove([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_IPTCTag Tag);
        [
            DispId(1610809361)
        ]
        void Clear();
        
        /// <summary>
        /// The getter and setter share DispId 1745027081 and together form one COM property.
        /// </summary>
        [
            DispId(1745027081)
        ]
        bool SaveIPTCChanges
        {
            [
                DispId(1745027081)
            ]
            get;
    
            [
                DispId(1745027081)
            ]
            [param: 
                In
            ]
            set;
        }
    }



    /// <summary>
    /// The class exposes no class interface of its own; its members come only from the listed
    /// interfaces. The event source name in ComSourceInterfaces is a null-separated list and is
    /// ended with a double null character.
    /// </summary>
    [
        ComImport,
        ClassInterface(ClassInterfaceType.None), 
        ComSourceInterfaces("Atalasoft.ImgX6Interop.__ImgX_Image\0\0"),
        Guid("4BFC2D16-93C1-4CB6-8046-855750E0FD9E")
    ]
    public class ImgX_ImageClass : 
        _ImgX_Image,
        ImgX_Image,
        __ImgX_Image_Event
    {
        /// <summary>
        /// Each extern member binds to the COM method with the same DispId; DispIds must stay
        /// matched to the component's type library or calls reach the wrong member.
        /// </summary>
        [DispId(1610809396)]
        public virtual extern void CreateDIB();
        /// <summary>
        /// Color is passed by reference as an interface, so the component receives the caller's
        /// object rather than a copy of its value.
        /// </summary>
        [DispId(1610809433)]
        public virtual extern void SetPixel([In] int X, [In] int Y, [In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color);
        [DispId(1610809434)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_Color GetPixel([In] int X, [In] int Y);
        /// <summary>
        /// The property is split into get_ and set_ methods that share DispId 1745027079; both must
        /// keep the same DispId to act as one COM property.
        /// </summary>
        [DispId(1745027079)]
        public virtual extern void set_Palette([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Palette p0);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1745027079)]
        public virtual extern ImgX_Palette get_Palette();
        [DispId(1610809435)]
        public virtual extern int ClearCache();
        /// <summary>
        /// The getter and setter share DispId 1745027076 and together form the PNGBackgroundColor
        /// property.
        /// </summary>
        [DispId(1745027076)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_Color get_PNGBackgroundColor();
        [DispId(1745027076)]
        public virtual extern void set_PNGBackgroundColor([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color p0);
        /// <summary>
        /// MarkersToCopy defaults to ixjmAllMarkers, so omitting it copies every marker type.
        /// </summary>
        [DispId(1610809438)]
        public virtual extern bool CopyJPEGMarkers([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] ImgX_JPGMarkerTypes MarkersToCopy = ImgX_JPGMarkerTypes.ixjmAllMarkers);
        /// <summary>
        /// The getter and setter share DispId 1745027074 and together form the EXIF property.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1745027074)]
        public virtual extern ImgX_EXIF get_EXIF();
        [DispId(1745027074)]
        public virtual extern void set_EXIF([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_EXIF p0);
        /// <summary>
        /// The getter and setter share DispId 1745027073 and together form the IPTC property.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1745027073)]
        public virtual extern ImgX_IPTC get_IPTC();
        [DispId(1745027073)]
        public virtual extern void set_IPTC([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_IPTC p0);
        /// <summary>
        /// The getter and setter share DispId 1745027072 and together form the TextBlocks property.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1745027072)]
        public virtual extern ImgX_TextBlocks get_TextBlocks();
        [DispId(1745027072)]
        public virtual extern void set_TextBlocks([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_TextBlocks p0);
        [DispId(1610809508)]
        public virtual extern void CopyJPEGMetadataToFile([In, MarshalAs(UnmanagedType.BStr)] string SourceFile, [In, MarshalAs(UnmanagedType.BStr)] string DestFile);
    }
    
}
