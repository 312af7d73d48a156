using System;
using System.Text;
using System.Windows.Forms;
using System.Drawing;

namespace Common_UI.Util
{
	/// <summary>
	/// Hilfsklasse für Stringoperationen
	/// </summary>
    public class StringUtil
    {
		/// <summary>
		/// Rückgabe eines Strings, der auf die angegebene Breite gekürzt wird.
		/// Der abgeschnittene Rest wird durch 3 Punkte ersetzt.
		/// </summary>
		public static string CutString(string text, int width, System.Drawing.Font font)
		{
			Size s = TextRenderer.MeasureText(text, font);
			string cutText = string.Empty;
			
			// Text that fits is returned unchanged. Otherwise characters are added one at a time
			// while the prefix plus "..." stays strictly narrower than width. If not even the
			// first character fits, the result is just "...".
			if (s.Width > width)
			{
				Size sd = TextRenderer.MeasureText("...", font);
				char[] chars = text.ToCharArray();
				
				for (int i=0; i < chars.Length; i++)
				{
					string textProTeil = cutText + chars[i];
					// The whole prefix is measured again on each step, so the cost grows with the
					// square of the text length.
					Size sTest = TextRenderer.MeasureText(textProTeil, font);
			        if ((sTest.Width + sd.Width) < width)
					{
						cutText = cutText + chars[i];
					}
					else
				    {
						cutText += "...";
				        break;
				    }
				}
			}
			else
			{
				cutText = text;
			}
			
			return cutText;
		}
		
		/// <summary>
		/// Aktuelle Größe des Textes ermitteln
		/// </summary>
		public static SizeF GetTextSize(string text, System.Drawing.Font font, StringFormat stringFormat)
		{
			// A maximum width of Int32.MaxValue prevents wrapping. These GDI+ measurements can
			// differ from the TextRenderer widths used in CutString.
			using (System.Windows.Forms.Control ctrl = new System.Windows.Forms.Control())
			using (System.Drawing.Graphics grpx = ctrl.CreateGraphics())
			{
				return grpx.MeasureString(text, font, Int32.MaxValue, stringFormat);
			}
		}
		
		/// <summary>
		/// Umwandlung von Byte-Array([])-UTF8 in String
		/// </summary>
		public static string UTF8ByteArrayToString(byte[] characters)
		{
			System.Text.UTF8Encoding encoding = new System.Text.UTF8Encoding();
			string constructedString = encoding.GetString(characters);
			
			return constructedString;
		}
		
		/// <summary>
		/// Umwandlung Sting in Byte-Array([])-UTF8
		/// </summary>
		public static byte[] StringToUTF8ByteArray(string stringToConvert)
		{
			System.Text.UTF8Encoding encoding = new System.Text.UTF8Encoding();
			byte[] characters = encoding.GetBytes(stringToConvert);
			
			return characters;
		}
		
		/// <summary>
		/// Umwandlung von Byte-Array([]) in String
		/// </summary>
		public static string AnsiByteArrayToString(byte[] characters)
		{
			// Encoding.Default is the machine's ANSI code page, so the result depends on system
			// settings, and characters outside that page are lost.
			string constructedString = System.Text.Encoding.Default.GetString(characters);
			
			return constructedString;
		}
		
		/// <summary>
		/// Umwandlung Sting in Byte-Array([])
		/// </summary>
		public static byte[] StringToAnsiByteArray(string stringToConvert)
		{
			byte[] characters = System.Text.Encoding.Default.GetBytes(stringToConvert);
			
			return characters;
		}		
    }
}
