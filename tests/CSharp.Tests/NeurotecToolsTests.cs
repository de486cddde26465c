using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using Neurotec.Biometrics;
using Neurotec.Biometrics.Tools;
using Neurotec.Images;
using Xunit;

namespace CSharp.Tests
{
	/// <summary>
	/// 001_Tools' Nfiq and NFClassifier through their native entry points, on the SDK stand-in.
	/// </summary>
	public class NeurotecToolsTests
	{
		private const double RidgePeriod = 9;

		/// <summary>
		/// Writes a 256x320 grayscale image whose gray level is 128 + 100 sin(2 pi phase(x, y) / period)
		/// and reads it back as the SDK's image.
		/// </summary>
		private static NGrayscaleImage Print(Func<double, double, double> phase)
		{
			string file = Path.Combine(Path.GetTempPath(), "NeurotecToolsTests-" + Guid.NewGuid().ToString("N") + ".png");
			try
			{
				using (Bitmap bitmap = new Bitmap(256, 320, PixelFormat.Format24bppRgb))
				{
					for (int y = 0; y < bitmap.Height; y++)
						for (int x = 0; x < bitmap.Width; x++)
						{
							int v = (int)(128 + 100 * Math.Sin(2 * Math.PI * phase(x, y) / RidgePeriod));
							bitmap.SetPixel(x, y, Color.FromArgb(v, v, v));
						}
					bitmap.Save(file, ImageFormat.Png);
				}
				return NGrayscaleImage.FromFile(file);
			}
			finally
			{
				File.Delete(file);
			}
		}

		[Fact]
		public void Compute_RatesCleanRidgesExcellent()
		{
			// Ridges bowed in the middle, like an arch, clear over the whole image.
			using (NGrayscaleImage image = Print((x, y) => y + 40 * Math.Exp(-Math.Pow((x - 128) / 70.0, 2))))
				Assert.Equal(NfiqQuality.Excellent, Nfiq.Compute(image));
		}

		[Fact]
		public void Classify_ConcentricRidgesAreAWhorl()
		{
			using (NGrayscaleImage image = Print((x, y) => Math.Sqrt((x - 128) * (x - 128) + (y - 160) * (y - 160))))
			using (NFClassifier classifier = new NFClassifier())
			{
				double confidence;
				Assert.Equal(NFPatternClass.Whorl, classifier.Classify(image, out confidence));
				Assert.InRange(confidence, 50, 100);
			}
		}

		[Fact]
		public void Classify_RejectsNullImageBeforeTheNativeCall()
		{
			using (NFClassifier classifier = new NFClassifier())
				Assert.Equal("image", Assert.Throws<ArgumentNullException>(() => classifier.Classify(null)).ParamName);
		}
	}
}
