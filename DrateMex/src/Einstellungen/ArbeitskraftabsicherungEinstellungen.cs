/*
 * Edits the five yes/no switches of the work-capacity settings, with one check box for each. A
 * shared helper creates the boxes and stacks them 30 pixels apart, and the constructor adds them
 * to the control. SetValues copies a settings object into the boxes, and GetValues builds a fresh
 * settings object from them. Values pass in and out only through these two calls, and the boxes
 * are the control's only state.
 */
using System.Drawing;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using Werte = EvnoTo.Model.Einstellungen.ArbeitskraftabsicherungEinstellungen;

namespace DrateMex.Einstellungen.Arbeitskraftabsicherung
{
    /// <summary>
    /// Tab of the new-customer defaults: which pensions count against the loss of work capacity
    /// (the five switches of the work-capacity settings).
    /// </summary>
    public class ArbeitskraftabsicherungEinstellungen : UIBasisControl
    {
        /// <summary>
        /// The second argument is the row index, 0 to 4, and it fixes the vertical position. A new
        /// box needs the next free index, or it overlaps an existing one.
        /// </summary>
        private readonly UltraCheckEditor chkBU_GFV = neu("Grundfähigkeitsrente bei Berufsunfähigkeit anrechnen", 0);
        private readonly UltraCheckEditor chkEWB_GFV = neu("Grundfähigkeitsrente bei Erwerbsunfähigkeit anrechnen", 1);
        private readonly UltraCheckEditor chkVerlustGFV_Erwerbsminderungsrente = neu("Gesetzliche Erwerbsminderungsrente bei Verlust von Grundfähigkeiten anrechnen", 2);
        private readonly UltraCheckEditor chkVerlustGFV_Berufsunfaehigkeitsrente = neu("Berufsunfähigkeitsrente bei Verlust von Grundfähigkeiten anrechnen", 3);
        private readonly UltraCheckEditor chkVerlustGFV_Erwerbsunfaehigkeitsrente = neu("Erwerbsunfähigkeitsrente bei Verlust von Grundfähigkeiten anrechnen", 4);

        public ArbeitskraftabsicherungEinstellungen()
        {
            Size = new Size(620, 200);
            Controls.AddRange(new System.Windows.Forms.Control[] { chkBU_GFV, chkEWB_GFV, chkVerlustGFV_Erwerbsminderungsrente, chkVerlustGFV_Berufsunfaehigkeitsrente, chkVerlustGFV_Erwerbsunfaehigkeitsrente });
        }

        /// <summary>
        /// The box top is 16 plus 30 per row, so row 2 sits at y = 76 and row 4 at y = 136. Both
        /// fit inside the 200-pixel height set in the constructor.
        /// </summary>
        private static UltraCheckEditor neu(string text, int zeile)
        {
            return new UltraCheckEditor { Text = text, Location = new Point(16, 16 + zeile * 30), Size = new Size(580, 22) };
        }

        /// <summary>
        /// Each box takes the matching flag of werte. A null werte throws NullReferenceException at
        /// the first read.
        /// </summary>
        public void SetValues(Werte werte)
        {
            chkBU_GFV.Checked = werte.Bu_GFV;
            chkEWB_GFV.Checked = werte.Ewb_GFV;
            chkVerlustGFV_Erwerbsminderungsrente.Checked = werte.VerlustGFV_Erwerbsminderungsrente;
            chkVerlustGFV_Berufsunfaehigkeitsrente.Checked = werte.VerlustGFV_Berufsunfaehigkeitsrente;
            chkVerlustGFV_Erwerbsunfaehigkeitsrente.Checked = werte.VerlustGFV_Erwerbsunfaehigkeitsrente;
        }

        /// <summary>
        /// A new settings object is built on every call, so later clicks on the boxes do not change
        /// an object that was already returned.
        /// </summary>
        public Werte GetValues()
        {
            return new Werte
            {
                Bu_GFV = chkBU_GFV.Checked,
                Ewb_GFV = chkEWB_GFV.Checked,
                VerlustGFV_Erwerbsminderungsrente = chkVerlustGFV_Erwerbsminderungsrente.Checked,
                VerlustGFV_Berufsunfaehigkeitsrente = chkVerlustGFV_Berufsunfaehigkeitsrente.Checked,
                VerlustGFV_Erwerbsunfaehigkeitsrente = chkVerlustGFV_Erwerbsunfaehigkeitsrente.Checked
            };
        }
    }
}
