// Stand-in for the .NET wrapper of the COM imaging control (Atalasoft.ImgX6Net.ImgX), which
// subclasses a COM class that cannot be had here. It holds the members the GUI calls: the
// constructors, Image, JPGQuality, Register, DotNet.ExportBitmap and the Channels, Draw, Effects,
// Import and Export groups (see ImgX6Interop.cs), working on System.Drawing.
using System.Drawing;
using Atalasoft.ImgX6Interop;

namespace Atalasoft.ImgX6Net
{
    public class ImgX : ImgX_Holder
    {
        public ImgX()
        {
            DotNet = new ImgX_DotNet(this);
            Channels = new ImgX_Channels(this);
            Draw = new ImgX_Draw(this);
            Effects = new ImgX_Effects(this);
            Import = new ImgX_Import(this);
            Export = new ImgX_Export(this);
        }

        public ImgX(string Path) : this()
        {
            Import.FromFile(Path);
        }

        /// <summary>A new image of one colour.</summary>
        public ImgX(int Width, int Height, Color Color, ImgX_ImageTypes ImageType) : this()
        {
            var image = new ImgX_Image(Width, Height);
            int argb = ImageType == ImgX_ImageTypes.ixitRGB_24 ? Color.ToArgb() | unchecked((int)0xFF000000) : Color.ToArgb();
            for (int i = 0; i < image.Pixels.Length; i++) image.Pixels[i] = argb;
            Image = image;
        }

        /// <summary>The current image; Nothing until one is loaded or made.</summary>
        public ImgX_Image Image { get; set; }

        /// <summary>The JPEG quality (0-100) that Export.ToFile writes with.</summary>
        public int JPGQuality { get; set; } = 75;

        /// <summary>The stand-in needs no registration: licensee and code are not read.</summary>
        public void Register(string UserName, string RegCode) { }

        public ImgX_DotNet DotNet { get; }
        public ImgX_Channels Channels { get; }
        public ImgX_Draw Draw { get; }
        public ImgX_Effects Effects { get; }
        public ImgX_Import Import { get; }
        public ImgX_Export Export { get; }

        protected internal override ImgX_Image Current { get => Image; set => Image = value; }
        protected internal override int Quality => JPGQuality;

        public class ImgX_DotNet
        {
            private readonly ImgX owner;
            internal ImgX_DotNet(ImgX owner) { this.owner = owner; }

            /// <summary>A new 32bpp ARGB bitmap of the current image.</summary>
            public Bitmap ExportBitmap() => owner.Need().ToArgbBitmap();
        }
    }
}
