/*
 * Builds a read-only dialog that lists one person's or a couple's health and care insurance
 * prepayment figures as a grid of labels: a text column, an Interessent column and, if shown, a
 * Partner column. The constructor hides Cancel and wires OK, and it stops there when there is no
 * application context. Otherwise it reads the scenario and adds one row per figure through
 * addZeile, which places labels from the running row counter zeile. Last, it sizes the window and
 * centres OK below the final row.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Tool_Core.WELDEBEX.Model.SzenarioDaten;

namespace Tool_UI.WELDEBEX.ApplicationFrames
{
    /// <summary>
    /// The figures behind the prepayment of the health and care insurance, per person: the yearly
    /// contribution, the discount, the prepaid years, the prepayment and the other provision
    /// expenses, with the marginal tax rate the tax saving is worked out with.
    /// </summary>
    public class DetailsKrankenPflegeversicherungForm : UIDetailmasken
    {
        private const int SPALTE = 260;
        private int zeile;

        public DetailsKrankenPflegeversicherungForm()
        {
            Titel = "Details Kranken- und Pflegeversicherung";
            btnAbbrechen.Visible = false;
            btnOk.Click += new EventHandler(btnOk_Click);
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            WELDEBEXSzenario s = (WELDEBEXSzenario)Kunde.getSzenario();
            // The Partner column needs both a married client and stored partner data; otherwise
            // null is passed for every partner value.
            bool mitPartner = Kunde.isVerheiratet() && s.getPersonendatenKVNR(VIPA.PARTNER) != null;

            addZeile("", "Interessent", mitPartner ? "Partner" : null);
            // The first total is multiplied by 12 for the per-year row, e.g. 400 becomes 4800.
            addZeile("KV/PV-Beitrag pro Jahr", betrag(s.getPersonendatenKVNR(VIPA.INTERESSENT).getGesamtbeitrag(0) * 12),
                mitPartner ? betrag(s.getPersonendatenKVNR(VIPA.PARTNER).getGesamtbeitrag(0) * 12) : null);
            addZeile("Rabatt pro Jahr", betrag(s.getRabattJahr(VIPA.INTERESSENT)),
                mitPartner ? betrag(s.getRabattJahr(VIPA.PARTNER)) : null);
            addZeile("Jahre der Vorauszahlung", s.getAnzahlJahreVorauszahlung(VIPA.INTERESSENT).ToString(),
                mitPartner ? s.getAnzahlJahreVorauszahlung(VIPA.PARTNER).ToString() : null);
            addZeile("Vorauszahlung", betrag(s.getEinmalzahlung(VIPA.INTERESSENT)),
                mitPartner ? betrag(s.getEinmalzahlung(VIPA.PARTNER)) : null);
            addZeile("sonstige Vorsorgeaufwendungen pro Jahr", betrag(s.getSummeSonstigeVorsorgeaufwendungen(VIPA.INTERESSENT)),
                mitPartner ? betrag(s.getSummeSonstigeVorsorgeaufwendungen(VIPA.PARTNER)) : null);
            // The tax rate fills only the Interessent column; 0.42 shows as 42 percent with two
            // decimals.
            addZeile("persönlicher Grenzsteuersatz", s.getGrenzsteuersatzAktuelleSituation().ToString("P2"), null);

            // After seven rows zeile is 7, so y is 234: the height is 289, OK sits at 249, and the
            // width is 540.
            int y = 45 + zeile * 27;
            this.ClientSize = new Size(SPALTE + 2 * 130 + 20, y + 55);
            btnOk.Location = new Point((this.ClientSize.Width - btnOk.Width) / 2, y + 15);
        }

        private static string betrag(decimal wert)
        {
            // Currency with two decimals in the current culture.
            return wert.ToString("C2");
        }

        private void addZeile(string text, string wertVI, string wertPA)
        {
            // Rows are 27 pixels apart, so the first is at 45 and the second at 72.
            int y = 45 + zeile * 27;
            addLabel(text, 15, y, SPALTE - 20, false);
            addLabel(wertVI, SPALTE, y, 120, true);
            // A null partner value leaves that cell empty.
            if (wertPA != null)
            {
                addLabel(wertPA, SPALTE + 130, y, 120, true);
            }
            zeile++;
        }

        private void addLabel(string text, int x, int y, int breite, bool rechtsbuendig)
        {
            UltraLabel label = new UltraLabel();
            label.Text = text;
            label.Location = new Point(x, y);
            label.Size = new Size(breite, 22);
            label.Appearance.TextHAlign = rechtsbuendig ? Infragistics.Win.HAlign.Right : Infragistics.Win.HAlign.Left;
            this.Controls.Add(label);
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
    }
}
