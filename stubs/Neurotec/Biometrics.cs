// Part of the fingerprint SDK stand-in: extraction of a fingerprint template from an image and
// verification of two templates (see RidgeField.cs), the pattern classes, and the buffer that
// carries a template.
using System;
using Neurotec.Images;
using Neurotec.Interop;
using Neurotec.IO;

namespace Neurotec.Biometrics
{
	[Serializable]
	public enum NFPatternClass
	{
		Unknown = 0,
		Arch = 1,
		TentedArch = 2,
		LeftLoop = 3,
		RightLoop = 4,
		Whorl = 5
	}

	public enum NFPosition
	{
		Unknown = 0
	}

	public enum NFImpressionType
	{
		LiveScanPlain = 0
	}

	public enum NfeExtractionStatus
	{
		TemplateCreated = 1,
		/// <summary>The image rates Poor (5): too few clear ridges for a template.</summary>
		QualityCheckFailed = 2
	}

	/// <summary>
	/// A fingerprint template: the ridge direction of each block of the image.
	/// </summary>
	public sealed class NFRecord
	{
		private static readonly byte[] Magic = { (byte)'N', (byte)'F', (byte)'R', 1 };

		internal readonly int Columns;
		internal readonly int Rows;
		internal readonly byte[] Directions;

		internal NFRecord(int columns, int rows, byte[] directions)
		{
			Columns = columns;
			Rows = rows;
			Directions = directions;
		}

		/// <summary>
		/// Reads a template written by Save; a buffer of any other form is rejected.
		/// </summary>
		internal static NFRecord Load(byte[] buffer)
		{
			if (buffer == null)
				throw new ArgumentNullException("buffer");
			if (buffer.Length < 8 || buffer[0] != Magic[0] || buffer[1] != Magic[1] || buffer[2] != Magic[2] || buffer[3] != Magic[3])
				throw new FormatException("The buffer holds no fingerprint template.");
			int columns = BitConverter.ToUInt16(buffer, 4), rows = BitConverter.ToUInt16(buffer, 6);
			if (buffer.Length != 8 + columns * rows)
				throw new FormatException("The fingerprint template is truncated.");
			byte[] directions = new byte[columns * rows];
			Array.Copy(buffer, 8, directions, 0, directions.Length);
			return new NFRecord(columns, rows, directions);
		}

		public NBuffer Save()
		{
			byte[] buffer = new byte[8 + Directions.Length];
			Array.Copy(Magic, buffer, 4);
			Array.Copy(BitConverter.GetBytes((ushort)Columns), 0, buffer, 4, 2);
			Array.Copy(BitConverter.GetBytes((ushort)Rows), 0, buffer, 6, 2);
			Array.Copy(Directions, 0, buffer, 8, Directions.Length);
			return new NBuffer(buffer);
		}
	}

	public sealed class NFExtractor : IDisposable
	{
		/// <summary>
		/// Returns the template of image, or null when status is not TemplateCreated.
		/// </summary>
		public NFRecord Extract(NGrayscaleImage image, NFPosition position, NFImpressionType impressionType, out NfeExtractionStatus status)
		{
			if (image == null)
				throw new ArgumentNullException("image");
			RidgeField field = RidgeField.Of(NativeObjects.Get<NativeImage>(image.SafeHandle));
			if (field.Quality == 5)
			{
				status = NfeExtractionStatus.QualityCheckFailed;
				return null;
			}
			status = NfeExtractionStatus.TemplateCreated;
			return new NFRecord(field.Columns, field.Rows, field.Directions());
		}

		public void Dispose()
		{
		}
	}

	public sealed class NMatcher : IDisposable
	{
		/// <summary>Scores below this are no match and give 0.</summary>
		public const int MatchingThreshold = 85;

		private const int MaxShift = 3;

		/// <summary>
		/// Similarity of two templates: 100 times the mean agreement of the ridge directions of
		/// the blocks that both hold, at the best shift of one against the other (up to three
		/// blocks each way); 0 below MatchingThreshold or when too few blocks overlap.
		/// </summary>
		public int Verify(byte[] template1, byte[] template2)
		{
			NFRecord a = NFRecord.Load(template1), b = NFRecord.Load(template2);
			int minimum = Math.Max(12, Math.Min(Count(a), Count(b)) / 2);
			double best = 0;
			for (int sy = -MaxShift; sy <= MaxShift; sy++)
				for (int sx = -MaxShift; sx <= MaxShift; sx++)
				{
					double sum = 0;
					int n = 0;
					for (int y = 0; y < a.Rows; y++)
						for (int x = 0; x < a.Columns; x++)
						{
							int bx = x + sx, by = y + sy;
							if (bx < 0 || by < 0 || bx >= b.Columns || by >= b.Rows)
								continue;
							int da = a.Directions[y * a.Columns + x], db = b.Directions[by * b.Columns + bx];
							if (da == 0 || db == 0)
								continue;
							sum += Math.Cos(2 * (da - db) * Math.PI / 180);
							n++;
						}
					if (n >= minimum && sum / n > best)
						best = sum / n;
				}
			int score = (int)Math.Round(100 * best);
			return score >= MatchingThreshold ? score : 0;
		}

		private static int Count(NFRecord record)
		{
			int n = 0;
			foreach (byte d in record.Directions)
				if (d != 0)
					n++;
			return n;
		}

		public void Dispose()
		{
		}
	}
}

namespace Neurotec.IO
{
	public sealed class NBuffer
	{
		private readonly byte[] data;

		public NBuffer(byte[] data)
		{
			if (data == null)
				throw new ArgumentNullException("data");
			this.data = (byte[])data.Clone();
		}

		public byte[] ToArray()
		{
			return (byte[])data.Clone();
		}
	}
}

namespace Neurotec.Licensing
{
	public static class NLicense
	{
		/// <summary>
		/// The stand-in grants no licences (it needs none), so there is nothing to give back.
		/// </summary>
		public static void ReleaseComponents(string components)
		{
			if (components == null)
				throw new ArgumentNullException("components");
		}
	}
}
