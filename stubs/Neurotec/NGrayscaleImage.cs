// Part of the fingerprint SDK stand-in: an 8-bit grayscale image, its pixels held on the stand-in's
// native side so that the native entry points reach them through the image's handle.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using Neurotec.Interop;

namespace Neurotec.Images
{
	public sealed class NGrayscaleImage : NObject
	{
		private NGrayscaleImage(HNObject handle)
			: base(handle)
		{
		}

		private NGrayscaleImage(int width, int height, byte[] pixels)
			: this(new HNObject(NativeObjects.NewHandle(new NativeImage(width, height, pixels))))
		{
		}

		private NativeImage Native
		{
			get { return NativeObjects.Get<NativeImage>(SafeHandle); }
		}

		/// <summary>
		/// Reads an image file in any format that System.Drawing reads; colours become gray.
		/// </summary>
		public static NGrayscaleImage FromFile(string fileName)
		{
			if (fileName == null)
				throw new ArgumentNullException("fileName");
			using (Bitmap bitmap = new Bitmap(fileName))
			{
				int width = bitmap.Width, height = bitmap.Height;
				BitmapData data = bitmap.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb);
				try
				{
					byte[] row = new byte[data.Stride];
					byte[] pixels = new byte[width * height];
					for (int y = 0; y < height; y++)
					{
						Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, data.Stride);
						for (int x = 0; x < width; x++)
							pixels[y * width + x] = (byte)((row[3 * x] * 114 + row[3 * x + 1] * 587 + row[3 * x + 2] * 299) / 1000);
					}
					return new NGrayscaleImage(width, height, pixels);
				}
				finally
				{
					bitmap.UnlockBits(data);
				}
			}
		}

		public NGrayscaleImage Clone()
		{
			NativeImage image = Native;
			return new NGrayscaleImage(image.Width, image.Height, (byte[])image.Pixels.Clone());
		}

		/// <summary>
		/// Writes the image to stream as PNG.
		/// </summary>
		public void Save(Stream stream)
		{
			if (stream == null)
				throw new ArgumentNullException("stream");
			NativeImage image = Native;
			using (Bitmap bitmap = new Bitmap(image.Width, image.Height, PixelFormat.Format24bppRgb))
			{
				BitmapData data = bitmap.LockBits(new Rectangle(0, 0, image.Width, image.Height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb);
				try
				{
					byte[] row = new byte[data.Stride];
					for (int y = 0; y < image.Height; y++)
					{
						for (int x = 0; x < image.Width; x++)
							row[3 * x] = row[3 * x + 1] = row[3 * x + 2] = image.Pixels[y * image.Width + x];
						Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, data.Stride);
					}
				}
				finally
				{
					bitmap.UnlockBits(data);
				}
				bitmap.Save(stream, ImageFormat.Png);
			}
		}
	}
}
