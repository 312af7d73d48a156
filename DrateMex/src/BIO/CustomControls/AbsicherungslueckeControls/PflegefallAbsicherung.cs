/*
 * Shows the monthly care costs of the customer's scenario as six label rows, with a colour light
 * beside the last row. The constructor builds the layout once; setData must then be called to fill
 * in the amounts, and can be called again to refresh them.
 */
using System;
using System.Drawing;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.BIO.Model.SzenarioDaten;
using Infragistics.Win.Misc;

namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    /// <summary>
    /// Gap in long-term care: the monthly care costs of care level I, the cover already in place
    /// and the gap that remains, with the rating light of the gap.
    /// </summary>
    public class PflegefallAbsicherung : UIBasisControl
    {
        private static readonly string[] texte =
        {
            "Pflegekosten p.M.", "Investitionskosten p.M.", "Unterkunft und Verpflegung p.M.", "Gesamtkosten p.M.",
            "abzgl. bestehende Pflegeabsicherung p.M.", "Ihre Versorgungslücke p.M."
        };

        /// <summary>
        /// Holds one value label per entry of texte, so row i of both arrays is the same line.
        /// setData writes betraege[i] into werte[i], so texte and betraege must stay in the same
        /// order.
        /// </summary>
        private readonly UltraLabel[] werte = new UltraLabel[texte.Length];
        private readonly VorsorgeFarbe vfPflege = new VorsorgeFarbe();

        public PflegefallAbsicherung()
        {
            UltraLabel caption = new UltraLabel { Text = "Absicherungsbedarf im Pflegefall", Location = new Point(12, 8), Size = new Size(400, 20) };
            caption.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True;
            Controls.Add(caption);
            for (int i = 0; i < texte.Length; i++)
            {
                // Rows start at y 40 and are 28 pixels apart: row 0 sits at 40 and row 5 at 180.
                Controls.Add(new UltraLabel { Text = texte[i], Location = new Point(12, 40 + i * 28), Size = new Size(300, 20) });
                werte[i] = new UltraLabel { Location = new Point(320, 40 + i * 28), Size = new Size(120, 20) };
                werte[i].Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
                Controls.Add(werte[i]);
            }
            // Puts the light level with the last row, the gap: 40 + (6 - 1) * 28 = 180.
            vfPflege.Location = new Point(460, 40 + (texte.Length - 1) * 28);
            vfPflege.Size = new Size(24, 24);
            Controls.Add(vfPflege);
        }

        public void setData()
        {
            // The cast throws if the scenario is not a BIOSzenario.
            BIOSzenario szenario = (BIOSzenario)Kunde.getSzenario();
            Pflegefall_I pflegefall = szenario.getPflegefall_I();
            decimal[] betraege =
            {
                pflegefall.getPflegeKosten(), pflegefall.getInvestitionsKosten(), pflegefall.getKostenUKVP(),
                pflegefall.getGesamtkosten(), pflegefall.getBestehendeAbsicherunggesamt(), pflegefall.getPflegelueckeMonatlichMitBestand()
            };
            for (int i = 0; i < betraege.Length; i++)
            {
                // "C2" uses the current culture's currency format with two decimals, so 1234.5
                // shows as "1.234,50 €" under a German culture.
                werte[i].Text = betraege[i].ToString("C2");
            }
            vfPflege.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungPflegestufenNachBestehenderVersorgung().get(PflegeBereich.PFI));
        }
    }
}
