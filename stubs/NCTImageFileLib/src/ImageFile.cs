// Stand-in for NCTImageFileLib's ImageFile/ImageFileClass: saves a 24-bit DIB frame (BITMAPINFOHEADER, bottom-up BGR rows) as an image file.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using System.Runtime.InteropServices;

namespace NCTImageFileLib
{
	public interface ImageFile
	{
		void Register(string userName, string licenseKey);
		int JpegQuality { get; set; }
		void SaveAsJpeg(object videoFrame, string fileName);
		void SaveAsGif(object videoFrame, string fileName);
		void SaveAsBmp(object videoFrame, string fileName);
		void SaveAsPng(object videoFrame, string fileName);
	}

	public class ImageFileClass : ImageFile
	{
		public int JpegQuality { get; set; } = 75;

		public void Register(string userName, string licenseKey) { }

		public void SaveAsJpeg(object videoFrame, string fileName)
		{
			var p = new EncoderParameters(1);
			p.Param[0] = new EncoderParameter(Encoder.Quality, (long)JpegQuality);
			using (var b = ToBitmap(videoFrame)) b.Save(fileName, ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid), p);
		}

		public void SaveAsGif(object videoFrame, string fileName) { Save(videoFrame, fileName, ImageFormat.Gif); }

		public void SaveAsBmp(object videoFrame, string fileName) { Save(videoFrame, fileName, ImageFormat.Bmp); }

		public void SaveAsPng(object videoFrame, string fileName) { Save(videoFrame, fileName, ImageFormat.Png); }

		private static void Save(object videoFrame, string fileName, ImageFormat format)
		{
			using (var b = ToBitmap(videoFrame)) b.Save(fileName, format);
		}

		private static Bitmap ToBitmap(object videoFrame)
		{
			var dib = (byte[])videoFrame;
			int w = BitConverter.ToInt32(dib, 4), h = BitConverter.ToInt32(dib, 8), stride = (w * 3 + 3) & ~3;
			var b = new Bitmap(w, Math.Abs(h), PixelFormat.Format24bppRgb);
			var d = b.LockBits(new Rectangle(0, 0, w, Math.Abs(h)), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb);
			for (int y = 0; y < Math.Abs(h); y++)
				Marshal.Copy(dib, BitConverter.ToInt32(dib, 0) + (h > 0 ? h - 1 - y : y) * stride, d.Scan0 + y * d.Stride, w * 3);
			b.UnlockBits(d);
			return b;
		}
	}
}
