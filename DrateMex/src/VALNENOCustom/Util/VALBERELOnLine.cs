/*
 * Opens a partner download page for either an application form or an acceptance guideline, picking
 * the document ID from whether the product is GNB and whether the form is wanted, and shows a
 * message naming the product when no valid ID is chosen.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationFrames;       //für CustomMessageBox
using System.Diagnostics;       //für Process

namespace DrateMex.VALNENOCustom.Util
{
    /// <summary>
    /// Verweise auf die Online-Partner-Site auf richtige Seite (Annahmerichtlinie) setzen
    /// </summary>
    public class VALBERELOnLine
    {
        /// <summary>
        /// The defaults are ID "0" and the message text for a missing form; the text is switched to
        /// the guideline wording when isAntrag is false.
        /// </summary>
        public static void openAntragRichtlinien(bool isGNB, string bavWeg, bool isAntrag)
        {
            bool isValid = true;
            string id = "0";
            string text = "kein Antrag";

            if (!isAntrag)
                text = "keine Annahmerichtlinie";

            // The ID follows from both flags: GNB gives 835 for the form and 11288 for the
            // guideline, and non-GNB gives 10590 and 10653.
            if (isGNB)
            {
                if (isAntrag)
                    id = "835";
                else
                    id = "11288";
            }
            else if (!isGNB)
            {
                if (isAntrag)
                    id = "10590";
                else
                    id = "10653";
            }
            else
                isValid = false;

            if (isValid)
            {
                // Any exception from starting the external process is caught and discarded, so a
                // failed launch shows nothing to the user.
                try
                {
                    Common_UI.Util.ExternProzessStarter.shellStart("https://partner.example/content/getdownloadlatestversion.jsp?id=" + id);
                }
                catch (Exception)
                {
                }
            }
            else
            {
                // The message puts bavWeg in quotes and inserts text, for example "kein Antrag"
                // when isAntrag is true.
                CustomMessageBox answer = new CustomMessageBox("Für das Produkt \"" + bavWeg + "\" kann " + text + " geladen werden!");
                answer.ShowDialog();
            }
        }


    }
}
