/*
 * Extends the COM ImgX class with a .NET-facing layer. Each constructor first creates an
 * ImgX_DotNet helper bound to this instance, then may load an image from a file, a System.Drawing
 * bitmap or a new solid-colour canvas. The helper moves pixels between bitmaps and the COM image
 * by locking the bitmap's bits and handing the raw scan pointer to the COM Import or Export calls,
 * then copies palette entries separately. The rendering overloads all funnel into one method that
 * borrows a device context. Dispose releases the held images, their collection and this wrapper.
 */
using Atalasoft.ImgX6Interop;

namespace Atalasoft.ImgX6Net
{
	
	public class ImgX : ImgXClass, System.IDisposable
	{
        public ImgX_DotNet DotNet
        {
            get
            {
                return m_DotNet;
            }
        }
        /// <summary>
        /// Set by pNew in every constructor, so DotNet is non-null once construction returns.
        /// </summary>
        private ImgX_DotNet m_DotNet;
		// New
		public ImgX() : base()
		{
			pNew();
		}
		
		public ImgX(string Path)
		{
			pNew();
			Import.FromFile(Path, 0, "");
		}

        public ImgX(System.Drawing.Bitmap Bitmap)
		{
			pNew();
			// Needs m_DotNet, which is why pNew runs before the import.
			m_DotNet.ImportBitmap(Bitmap);
		}

        public ImgX(int Width, int Height, System.Drawing.Color Color, ImgX_ImageTypes ImageType)
		{
			pNew();
            // The COM call takes its own colour type by reference, so the ARGB components are
            // copied across one by one.
            ImgX_Color Clr = new ImgX_ColorClass();

            Clr.Red = Color.R;
            Clr.Green = Color.G;
            Clr.Blue = Color.B;
            Clr.Alpha = Color.A;
			Import.FromNew(Width, Height, ref Clr, ImageType, "");
		}

		private void pNew()
		{
            m_DotNet = new ImgX_DotNet(this);
		}

		public void Dispose()
		{
			System.IntPtr Ptr = default(System.IntPtr);

			// Walks from the end so removing an item does not shift the indices still to be
			// visited.
			for (var i = Images.Count - 1; i >= 0; i -= 1)
			{
                ImgX_Image Image = Images[i];
				Images.Remove(ref Image, "");
				Ptr = System.Runtime.InteropServices.Marshal.GetIUnknownForObject(Image);
				// Releases until the count reaches zero, dropping every reference to the removed
				// image, including the one GetIUnknownForObject just added.
				do
				{
				} while (System.Runtime.InteropServices.Marshal.Release(Ptr) > 0);
			}
			Ptr = System.Runtime.InteropServices.Marshal.GetIUnknownForObject(Images);
			// Stops when the count reaches 1 rather than 0, leaving one reference on the
			// collection.
			do
			{
			} while (System.Runtime.InteropServices.Marshal.Release(Ptr) > 1);

			// Releases the runtime wrapper for this object itself, so the instance must not be
			// used after Dispose.
			System.Runtime.InteropServices.Marshal.ReleaseComObject(this);
		}

        public class ImgX_DotNet
        {
            private ImgX ImgX;
            internal ImgX_DotNet(ImgX ParentImgX)
            {
                ImgX = ParentImgX;
            }

            /// <summary>
            /// ColorPalette has no public constructor, so a throwaway 1x1 indexed bitmap supplies
            /// one with 2, 16 or 256 entries depending on the format chosen.
            /// </summary>
            private System.Drawing.Imaging.ColorPalette GetColorPalette(int Colors)
            {
                System.Drawing.Imaging.ColorPalette ColorPalette = default(System.Drawing.Imaging.ColorPalette);
                System.Drawing.Imaging.PixelFormat Format = System.Drawing.Imaging.PixelFormat.Format1bppIndexed;

                if (Colors > 2)
                {
                    Format = System.Drawing.Imaging.PixelFormat.Format4bppIndexed;
                    if (Colors > 16)
                    {
                        Format = System.Drawing.Imaging.PixelFormat.Format8bppIndexed;
                    }
                }

                System.Drawing.Bitmap Bmp = new System.Drawing.Bitmap(1, 1, Format);
                ColorPalette = Bmp.Palette;
                Bmp.Dispose();

                return ColorPalette;
            }

            public System.Drawing.Bitmap ExportBitmap()
            {
                // With no image loaded, raises Visual Basic runtime error 5 before any bitmap is
                // created.
                if (ImgX.Image == null)
                {
                    Microsoft.VisualBasic.Information.Err().Raise(5, "ImgX.dotNet.ExportBitmap", "ImgX Object does not contain an image", null, null);
                }

                System.Drawing.Bitmap Bitmap = new System.Drawing.Bitmap(ImgX.Image.Width, ImgX.Image.Height, (System.Drawing.Imaging.PixelFormat)ImgX.Image.DotNetPixelFormat);
                System.Drawing.Imaging.BitmapData BitmapData = default(System.Drawing.Imaging.BitmapData);
                int BitmapPtr = 0;
                System.Drawing.Rectangle Rect = new System.Drawing.Rectangle(0, 0, ImgX.Image.Width, ImgX.Image.Height);

                //Lock bitmap data area
                BitmapData = Bitmap.LockBits(Rect, System.Drawing.Imaging.ImageLockMode.WriteOnly, Bitmap.PixelFormat);
                // The scan pointer goes to the COM export as an int, and pixels are written
                // straight into the locked buffer; UnlockBits must follow before the palette is
                // touched.
                BitmapPtr = BitmapData.Scan0.ToInt32();

                //Export the image
                int Reserved = 0;
                ImgX.Export.ToDotNet(BitmapPtr, ref Reserved);

                //Unlock
                Bitmap.UnlockBits(BitmapData);

                //Set the color table on 8bpp images
                if (System.Drawing.Image.GetPixelFormatSize(Bitmap.PixelFormat) <= 8)
                {
                    // Passes the colour count, so a 2-colour palette picks 1bpp, up
                    // to 16 picks 4bpp, and 17 to 256 picks 8bpp.
                    System.Drawing.Imaging.ColorPalette ColorPalette = GetColorPalette(ImgX.Image.Palette.Colors);
                    Atalasoft.ImgX6Interop.ImgX_Color CurrentColor = new ImgX_ColorClass();
                    int i = 0;

                    // Example: a 3-colour image gets a 16-entry 4bpp palette whose first 3 entries
                    // are filled while the rest keep their defaults.
                    for (i = 0; i <= ImgX.Image.Palette.Colors - 1; i++)
                    {
                        CurrentColor = ImgX.Image.Palette.GetEntry((byte)i);
                        ColorPalette.Entries[i] = System.Drawing.Color.FromArgb(CurrentColor.Alpha, CurrentColor.Red, CurrentColor.Green, CurrentColor.Blue);
                    }

                    // Bitmap.Palette returns a copy, so the edited palette has to be assigned back
                    // or the changes are lost.
                    Bitmap.Palette = ColorPalette;
                }

                return Bitmap;
            }

            public void ImportBitmap(System.Drawing.Bitmap NewBitmap)
            {
                System.Drawing.Imaging.BitmapData BitmapData = new System.Drawing.Imaging.BitmapData();
                int BitmapPtr = 0;
                System.Drawing.Rectangle Rect = new System.Drawing.Rectangle(0, 0, NewBitmap.Width, NewBitmap.Height);

                //Lock bitmap data area
                BitmapData = NewBitmap.LockBits(Rect, System.Drawing.Imaging.ImageLockMode.ReadOnly, NewBitmap.PixelFormat);
                // Locks read-only in the bitmap's own format, so the COM import reads the pixels
                // in their native layout, identified by the integer PixelFormat value.
                BitmapPtr = BitmapData.Scan0.ToInt32();

                //Import the bitmap
                ImgX.Import.FromDotNet(BitmapPtr, NewBitmap.Width, NewBitmap.Height, (int)NewBitmap.PixelFormat, "");

                //Unlock
                NewBitmap.UnlockBits(BitmapData);

                //Set the color table on 8bpp images
                if (NewBitmap.Palette.Entries.Length > 0)
                {
                    // Runs only for indexed bitmaps, since others have an empty palette. It must
                    // come after FromDotNet because it writes into the image that call created.
                    // The byte cast limits the indices to 0 through 255.
                    int i = 0;
                    ImgX_Color CurrentColor = default(ImgX_Color);
                    for (i = 0; i <= NewBitmap.Palette.Entries.Length - 1; i++)
                    {
                        CurrentColor = ImgX.Support.ColorRGB(NewBitmap.Palette.Entries[i].R, NewBitmap.Palette.Entries[i].G, NewBitmap.Palette.Entries[i].B, NewBitmap.Palette.Entries[i].A);
                        ImgX.Image.Palette.SetEntry((byte)i, ref CurrentColor);
                    }
                }
            }

            public void RenderImage(System.Drawing.Graphics gr, ImgX_Image Image = null, int FromX = 0, int FromY = 0, int FromW = 0, int FromH = 0,
                int ToX = 0, int ToY = 0, int ToW = 0, int ToH = 0, ImgX_RasterOps RasterOp = ImgX_RasterOps.osrcCopy, bool MergeAlpha = false)
            {

                // GetHdc and ReleaseHdc must pair, and the Graphics object cannot draw between
                // them.
                System.IntPtr DC = gr.GetHdc();
                ImgX.Render.Image(DC.ToInt32(), ref Image, FromX, FromY, FromW, FromH, ToX, ToY, ToW, ToH, RasterOp, MergeAlpha);
                gr.ReleaseHdc(DC);
            }

            public void RenderImage(System.Drawing.Graphics gr, System.Drawing.Point FromTopLeft, System.Drawing.Size FromSize, System.Drawing.Point ToTopLeft, System.Drawing.Size ToSize,
                ImgX_RasterOps RasterOp = ImgX_RasterOps.osrcCopy)
            {

                // Like each short overload, passes null as the image and defers to the full
                // method, adding no logic of its own.
                RenderImage(gr, null, FromTopLeft.X, FromTopLeft.Y, FromSize.Width, FromSize.Height, ToTopLeft.X, ToTopLeft.Y, ToSize.Width, ToSize.Height, RasterOp);
            }

            public void RenderImage(System.Drawing.Graphics gr, System.Drawing.Point ToTopLeft, System.Drawing.Size ToSize, ImgX_RasterOps RasterOp = ImgX_RasterOps.osrcCopy)
            {
                // The source origin and size are all passed as zero; only the destination position
                // and size come from the caller.
                RenderImage(gr, null, 0, 0, 0, 0, ToTopLeft.X, ToTopLeft.Y, ToSize.Width, ToSize.Height, RasterOp);
            }

            public void RenderImage(System.Drawing.Graphics gr, System.Drawing.Point ToTopLeft, ImgX_RasterOps RasterOp = ImgX_RasterOps.osrcCopy)
            {
                // Only the destination position is given; the destination width and height are
                // passed as zero as well.
                RenderImage(gr, null, 0, 0, 0, 0, ToTopLeft.X, ToTopLeft.Y, 0, 0, RasterOp);
            }

            public void RenderImage(System.Drawing.Graphics gr, System.Drawing.Rectangle FromRect, System.Drawing.Rectangle ToRect, ImgX_RasterOps RasterOp = ImgX_RasterOps.osrcCopy)
            {

                // Rectangle Left and Top supply the origins and Width and Height the sizes, for
                // both source and destination.
                RenderImage(gr, null, FromRect.Left, FromRect.Top, FromRect.Width, FromRect.Height, ToRect.Left, ToRect.Top, ToRect.Width,
                    ToRect.Height, RasterOp);
            }

            public void RenderImage(System.Drawing.Graphics gr, System.Drawing.Rectangle ToRect, ImgX_RasterOps RasterOp = ImgX_RasterOps.osrcCopy)
            {
                RenderImage(gr, null, 0, 0, 0, 0, ToRect.Left, ToRect.Top, ToRect.Width, ToRect.Height, RasterOp);
            }
        }
    }
}
