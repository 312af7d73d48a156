/*
 * Chooses a PDF link from a pension type, a running time and a fentatia share, then opens it
 * through the shell. openVolatiumLink first maps the requested running time to one of three
 * buckets: 30, 20 or 12 years. It passes that bucket and the share to getGNP, getGNR or getGNB,
 * depending on the Rententyp. getGNP and getGNR also split by share into three documents per
 * bucket, while getGNB looks only at the bucket. When no link results, or starting it throws, the
 * user gets a CustomMessageBox instead.
 */
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationFrames;
using System.Diagnostics;


namespace DrateMex.Common
{
    /// <summary>
    /// All members are constants or static methods, so the class holds no state between calls.
    /// </summary>
    public class ObneVia
    {
        /// <summary>Wieviel Jahre soll die Berechnung max. gehen?</summary>
        private const int MaxJahre = 25;

        /// <summary>Wieviel Jahre soll die Berechnung min. gehen?</summary>
        private const int MinJahre = 15;

        /// <summary>
        /// Chooses among nine links. A running time of 30 or 20 selects its own group, and any
        /// other value, such as 12 from openVolatiumLink, falls into the third group. Within a
        /// group, the share picks by ≤35, ≤85 or above. For example, laufzeit 20 with fentatia 65
        /// returns the second document of the 20-year group.
        /// </summary>
        private static string getGNR(int laufzeit, int fentatia)
        {
            if (laufzeit == 30)
            {
                // Both thresholds are inclusive: 35 stays in the first tier, 85 stays in the
                // second, and 86 moves to the third.
                if (fentatia <= 35)
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-ohne-garantie-laufzeit-30-jahre.pdf";

                }
                else if (fentatia <= 85)
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-65-fentatia-laufzeit-30-jahre.pdf";

                }
                else
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-100-fentatia-laufzeit-30-jahre.pdf";
                }
            }
            else if (laufzeit == 20)
            {
                if (fentatia <= 35)
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-ohne-garantie-laufzeit-20-jahre.pdf";

                }
                else if (fentatia <= 85)
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-65-fentatia-laufzeit-20-jahre.pdf";

                }
                else
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-100-fentatia-laufzeit-20-jahre.pdf";
                }
            }
            else
            {
                if (fentatia <= 35)
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-ohne-garantie-laufzeit-12-jahre.pdf";

                }
                else if (fentatia <= 85)
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-65-fentatia-laufzeit-12-jahre.pdf";

                }
                else
                {
                    return "https://docs.example/media/volatium-profil-generation-basic-plus-100-fentatia-laufzeit-12-jahre.pdf";
                }
            }

        }

        /// <summary>
        /// Uses the same running-time groups and share thresholds as getGNR, but returns its own
        /// set of nine links.
        /// </summary>
        private static string getGNP(int laufzeit, int fentatia)
        {
            if (laufzeit == 30)
            {
                if (fentatia <= 35)
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-ohne-garantie-laufzeit-30-jahre.pdf";
    
                }
                else if (fentatia <= 85)
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-65-fentatia-laufzeit-30-jahre.pdf";
    
                }
                else
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-100-fentatia-laufzeit-30-jahre.pdf";
                }
            }
            else if (laufzeit == 20)
            {
                if (fentatia <= 35)
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-ohne-garantie-laufzeit-20-jahre.pdf";
    
                }
                else if (fentatia <= 85)
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-65-fentatia-laufzeit-20-jahre.pdf";
    
                }
                else
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-100-fentatia-laufzeit-20-jahre.pdf";
                }
            }
            else
            {
                if (fentatia <= 35)
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-ohne-garantie-laufzeit-12-jahre.pdf";
    
                }
                else if (fentatia <= 85)
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-65-fentatia-laufzeit-12-jahre.pdf";
    
                }
                else
                {
                    return "https://docs.example/media/volatium-profil-generation-private-plus-100-fentatia-laufzeit-12-jahre.pdf";
                }
            }
        }

        /// <summary>
        /// Only the running time chooses the link here, and the fentatia argument is not read. Any
        /// value other than 30 or 20 gives the third link.
        /// </summary>
        private static string getGNB(int laufzeit, int fentatia)
        {
            if (laufzeit == 30) return "https://docs.example/media/volatium-profil-generation-business-laufzeit-30-jahre.pdf";
            else if (laufzeit == 20) return "https://docs.example/media/volatium-profil-generation-business-laufzeit-20-jahre.pdf";
            else return "https://docs.example/media/volatium-profil-generation-business-laufzeit-12-jahre.pdf";
        }

        /// <summary>
        /// Only Rente_PLUS, Rente_ROT and the Rente_BLAU/Rente_ADOS/Rente_DO group produce a link.
        /// Any other Rententyp leaves link empty and shows the no-product message.
        /// </summary>
        public static void openVolatiumLink(Rententyp rententyp, ProduktVariante? produktVariante, int fentatiaAnteil, int laufZeit)
        {
            
            //Volatium-Link holen
            string link = "";

            //Laufzeit für Volatium-Link berechnen
            int laufzeitVolatium = 0;
            // The comparisons against MaxJahre and MinJahre are strict. 26 years and above gives
            // 30, 16 to 25 gives 20, and 15 or less, including zero or negative values, gives 12.
            // For example, laufZeit 25 maps to 20, not 30.
            if (laufZeit > MaxJahre) laufzeitVolatium = 30;
            else if(laufZeit > MinJahre) laufzeitVolatium = 20;
            else laufzeitVolatium = 12;
            
            //Volatium-Link abhängig vom Rententyp holen
            if (rententyp == Rententyp.Rente_PLUS) link = getGNP(laufzeitVolatium, fentatiaAnteil);
            else if (rententyp == Rententyp.Rente_ROT) link = getGNR(laufzeitVolatium, fentatiaAnteil);
            else if (rententyp == Rententyp.Rente_BLAU || rententyp == Rententyp.Rente_ADOS || rententyp == Rententyp.Rente_DO)
                link = getGNB(laufzeitVolatium, fentatiaAnteil);

            //erzeugten Link öffnen
            if (link.Length > 0)
            {
                // The ProcessStartInfo only carries the link; its FileName is what gets passed to
                // shellStart.
                System.Diagnostics.ProcessStartInfo processInfo = new ProcessStartInfo(link);
                // Any exception from starting the link is caught and replaced by the "not
                // available" message, so the caller never sees it.
                try
                {
                    Common_UI.Util.ExternProzessStarter.shellStart(processInfo.FileName);
                }
                catch
                {
                    new CustomMessageBox("Der Link ist nicht verfügbar.").ShowDialog();
                }
                
            }
            else new CustomMessageBox("Für das ausgewählte Produkt ist kein Volatium verfügbar.").ShowDialog();

        }
    }
}
