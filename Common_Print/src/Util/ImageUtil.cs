using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;

namespace Common_Print.Util
{
	public static class ImageUtil
	{
		#region Methoden
		/// <summary>
		/// Zeichnet den Prozentwert als Kreissegment in eine Kopie des Bildes.
		/// </summary>
		public static Image GetImagePercentage(Image orginal, int prozentWert, Color fillColor, Boolean drawFrame, Color frameColor, Boolean invert)
		{
			// Accepts only 0 to 100 inclusive. Anything else throws before any drawing happens.
			if (prozentWert < 0 || prozentWert > 100)
				throw new System.ArgumentOutOfRangeException("prozentWert", prozentWert, "Der Prozentwert darf nicht kleiner als 0 (negativ) oder größer als 100 sein!");

			// Integer arithmetic runs before the conversion to double, so 33 % gives 33*360/100 =
			// 118 degrees, not 118.8.
			double farbe = (prozentWert * 360) / 100;

			// Drawing is done on a copy, so the original image is left unchanged and the caller
			// owns the returned bitmap.
			Image img = new Bitmap(orginal);
			Graphics gfx = Graphics.FromImage(img);
			SolidBrush sb = new SolidBrush(fillColor);
			gfx.SmoothingMode = SmoothingMode.AntiAlias;

			// The pie starts at -90 degrees, which is the top. An inverted pie sweeps
			// counterclockwise by the remaining angle, so 25 % fills the other 270 degrees.
			if (invert == true)
				gfx.FillPie(sb, 0, 0, img.Width, img.Height, -90, ((int)farbe) - 360);
			else
				gfx.FillPie(sb, 0, 0, img.Width, img.Height, -90, ((int)farbe));

			if (drawFrame)
			{
				// path1 ensures the added rectangle encompasses the entire control
				GraphicsPath path1 = new GraphicsPath();
				GraphicsPath path2 = new GraphicsPath();
				Rectangle rect = new Rectangle(0, 0, img.Width, img.Height);
				path1.AddRectangle(rect);
				path2.AddEllipse(rect);
				Region donut = new Region(path2);
				// The region is the rectangle minus the ellipse, so filling it paints the corners
				// outside the circle in the frame colour.
				donut.Complement(path1);

				Pen p = new Pen(frameColor);
				Brush br = new SolidBrush(frameColor);
				gfx.DrawEllipse(p, 0, 0, img.Width, img.Height);
				gfx.FillRegion(br, donut);

				br.Dispose();
				p.Dispose();
			}

			sb.Dispose();
			gfx.Dispose();

			return img;
		}

		/// <summary>
		/// Methode zum Konvertieren eines Images in ein Bytearray
		/// </summary>
		/// <param name="imageIn">Bild, welches konvertiert werden soll</param>
		/// <param name="imageFormat">Format fuer die Konvertierung</param>
		public static Byte[] ImageToByteArray(this Image imageIn, ImageFormat imageFormat)
		{
			Byte[] byteArrayOut;
			using (MemoryStream memStream = new MemoryStream())
			{
				imageIn.Save(memStream, imageFormat);
				// ToArray copies the bytes, so the array stays valid after the stream is disposed.
				byteArrayOut = memStream.ToArray();
			}
			return byteArrayOut;
		}

		/// <summary>
		/// Methode zum Konvertieren eines ByteArrays in ein Image
		/// </summary>
		/// <param name="byteArrayIn">Bytearray, welches konvertiert werden soll</param>
		public static Image ImageFromByteArray(Byte[] byteArrayIn)
		{
			Image image;
			// Der Stream bleibt offen, da das Image ihn fuer seine gesamte Lebensdauer benoetigt.
			MemoryStream memStream = new MemoryStream(byteArrayIn);
			{
				image = System.Drawing.Image.FromStream(memStream);
			}
			return image;
		}
		#endregion
	}
}
