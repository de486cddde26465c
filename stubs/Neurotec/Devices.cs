// Part of the fingerprint SDK stand-in: the device manager and a fingerprint scanner. There is no
// scanner here: the stand-in scanner takes its images from a folder, the path in the environment
// variable NEUROTEC_SCANNER_DIR (default: <temp>/NFScanner). Each image file moved there (.png,
// .bmp, .jpg, .jpeg, .gif, .tif, .tiff) is one finger on the scanner: while capturing, the scanner
// reads it, deletes it and raises Preview with it.
using System;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Threading;
using Neurotec.Images;

namespace Neurotec.Devices
{
	public sealed class NDeviceManager : IDisposable
	{
		private readonly ReadOnlyCollection<NFScanner> devices;

		/// <summary>
		/// Finds the connected scanners: the stand-in has one, on the image folder.
		/// </summary>
		public NDeviceManager()
		{
			string folder = Environment.GetEnvironmentVariable("NEUROTEC_SCANNER_DIR");
			if (string.IsNullOrEmpty(folder))
				folder = Path.Combine(Path.GetTempPath(), "NFScanner");
			devices = new ReadOnlyCollection<NFScanner>(new[] { new NFScanner("NFScanner:" + folder, folder) });
		}

		public ReadOnlyCollection<NFScanner> Devices
		{
			get { return devices; }
		}

		public void Dispose()
		{
			foreach (NFScanner scanner in devices)
				scanner.Dispose();
		}
	}

	public sealed class NFScannerPreviewEventArgs : EventArgs
	{
		public NFScannerPreviewEventArgs(NGrayscaleImage image)
		{
			Image = image;
		}

		public NGrayscaleImage Image { get; private set; }
	}

	public sealed class NFScanner : IDisposable
	{
		private static readonly string[] ImageExtensions = { ".png", ".bmp", ".jpg", ".jpeg", ".gif", ".tif", ".tiff" };
		private const int PollMilliseconds = 200;

		private readonly string folder;
		private readonly object sync = new object();
		private Timer timer;

		internal NFScanner(string id, string folder)
		{
			Id = id;
			this.folder = folder;
		}

		public string Id { get; private set; }

		/// <summary>
		/// Raised on the scanner's thread with each image taken; the image is disposed when the
		/// handlers return, so a handler that keeps it keeps a clone.
		/// </summary>
		public event EventHandler<NFScannerPreviewEventArgs> Preview;

		public void StartCapturing()
		{
			lock (sync)
			{
				Directory.CreateDirectory(folder);
				if (timer == null)
					timer = new Timer(Poll, null, 0, PollMilliseconds);
			}
		}

		public void StopCapturing()
		{
			lock (sync)
			{
				if (timer != null)
					timer.Dispose();
				timer = null;
			}
		}

		private void Poll(object state)
		{
			if (!Monitor.TryEnter(sync))
				return;
			try
			{
				if (timer == null || !Directory.Exists(folder))
					return;
				string file = Directory.GetFiles(folder)
					.Where(f => ImageExtensions.Contains(Path.GetExtension(f).ToLowerInvariant()))
					.OrderBy(f => f, StringComparer.Ordinal)
					.FirstOrDefault();
				if (file == null)
					return;
				NGrayscaleImage image = null;
				try
				{
					image = NGrayscaleImage.FromFile(file);
				}
				catch (Exception)
				{
					// Not an image that can be read: dropped like a smudge.
				}
				File.Delete(file);
				if (image == null)
					return;
				using (image)
				{
					EventHandler<NFScannerPreviewEventArgs> handler = Preview;
					if (handler != null)
						handler(this, new NFScannerPreviewEventArgs(image));
				}
			}
			finally
			{
				Monitor.Exit(sync);
			}
		}

		public void Dispose()
		{
			StopCapturing();
		}
	}
}
