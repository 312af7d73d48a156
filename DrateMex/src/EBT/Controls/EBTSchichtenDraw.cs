using System.Collections.Generic;
using System.Drawing;
using Common_Base_Calc.Types.Enums;
using EvnoTo.EBT.Model.SzenarioDaten;

namespace DrateMex.EBT.Controls
{
    /// <summary>
    /// Draws the three single-premium products (GNP, FKP, GIR) as stacked layers, each coloured by
    /// its suitability: green where it fits, grey where it does not. The result type adds the
    /// heading of the product comparison after the product wishes.
    /// </summary>
    public class EBTSchichtenDraw
    {
        public enum Type { Vorgaben, Ergebnis }

        private static readonly EBTProdukt[] produkte = { EBTProdukt.GIR, EBTProdukt.FKP, EBTProdukt.GNP };
        private static readonly string[] texte = { "Sofortrente (GIR)", "Flexibler Kapitalplan (FKP)", "Private Rente gegen Einmalbeitrag (GNP)" };

        private Type type = Type.Vorgaben;
        private IDictionary<EBTProdukt, Eignung> eignung = new Dictionary<EBTProdukt, Eignung>();

        public void SetType(Type value)
        {
            type = value;
        }

        public void SetEignung(IDictionary<EBTProdukt, Eignung> value)
        {
            eignung = value ?? new Dictionary<EBTProdukt, Eignung>();
        }

        /// <summary>True where the product counts as suitable.</summary>
        public static bool isGeeignet(Eignung e)
        {
            return e == Eignung.GEEIGNET || e == Eignung.STARK_GEEIGNET || e == Eignung.BEDINGT_GEEIGNET;
        }

        public Image GetAsImage(int width, int height)
        {
            Bitmap bmp = new Bitmap(width, height);
            using (Graphics g = Graphics.FromImage(bmp))
            {
                Draw(g, new Rectangle(0, 0, width, height));
            }
            return bmp;
        }

        public void Draw(Graphics g, Rectangle r)
        {
            g.Clear(Color.White);
            int kopf = r.Height / 6;
            using (Font font = new Font("Arial", 10, FontStyle.Bold))
            using (StringFormat mitte = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
            {
                g.DrawString(type == Type.Ergebnis ? "Produkte nach Ihren Produktwünschen" : "Produkte nach Ihren Vorgaben", font, Brushes.Black, new RectangleF(r.X, r.Y, r.Width, kopf), mitte);
                int hoehe = (r.Height - kopf) / produkte.Length;
                for (int i = 0; i < produkte.Length; i++)
                {
                    Eignung e;
                    bool geeignet = eignung.TryGetValue(produkte[i], out e) && isGeeignet(e);
                    // The layers narrow towards the top, as the single premium is split into them.
                    int einzug = (produkte.Length - 1 - i) * r.Width / 12;
                    Rectangle schicht = new Rectangle(r.X + einzug, r.Y + kopf + i * hoehe + 2, r.Width - 2 * einzug - 1, hoehe - 4);
                    using (Brush b = new SolidBrush(geeignet ? Color.FromArgb(112, 173, 71) : Color.FromArgb(191, 191, 191)))
                    {
                        g.FillRectangle(b, schicht);
                    }
                    g.DrawRectangle(Pens.Black, schicht);
                    g.DrawString(texte[i], font, geeignet ? Brushes.White : Brushes.Black, schicht, mitte);
                }
            }
        }
    }
}
