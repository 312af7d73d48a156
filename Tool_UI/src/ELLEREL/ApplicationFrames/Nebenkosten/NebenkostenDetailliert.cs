/*
 * Builds one row per detailed running-cost item of the scenario at run time and edits the live
 * item objects in place, keeping cloned copies for rollback. Each row writes its amount on
 * Validated and its payment frequency on ValueChanged, and both handlers then recompute the
 * read-only yearly total from the model. On close, the clones are written back unless the dialog
 * ended with OK, and in both cases the resulting total is stored as the current running costs.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.ELLEREL.Model.SzenarioDaten;

namespace Tool_UI.ELLEREL.ApplicationFrames.Nebenkosten
{
    /// <summary>
    /// The running costs item by item (heating, electricity, water, ...): an amount and how often it
    /// is paid for each item of the scenario's detailed list. The yearly total becomes the current
    /// running costs, as NebenkostenWohnflaeche does for its estimate; Cancel restores the items.
    /// </summary>
    public class NebenkostenDetailliert : UIDetailmasken
    {
        /// <summary>
        /// Parallel to ZAHLUNGSWEISEN_TEXT: addZeile pairs both arrays by index, so they must keep
        /// the same length and order.
        /// </summary>
        private static readonly Zahlungsweise[] ZAHLUNGSWEISEN = {
            Zahlungsweise.MONATLICH, Zahlungsweise.Quartalsweise, Zahlungsweise.Halbjährlich, Zahlungsweise.EinmalUndSonstige };
        private static readonly string[] ZAHLUNGSWEISEN_TEXT = { "monatlich", "vierteljährlich", "halbjährlich", "jährlich" };

        private readonly ELLERELSzenario szenario;
        /// <summary>
        /// Clones taken before any row exists, because the row handlers change the scenario's own
        /// item objects directly and only these copies can undo that.
        /// </summary>
        private readonly IListJN<NebenkostenDetailliertData> gesichert = new ListJN<NebenkostenDetailliertData>();
        private readonly UltraLabel lblGesamt = new UltraLabel();
        private readonly CurrencyInput naGesamt = new CurrencyInput();

        /// <summary>
        /// Rows are stacked 27 px apart from y = 45, and the total, the buttons and the height
        /// follow the last row. For example, three items end with y = 126, so the total sits at
        /// 131, the buttons at 171 and the client height is 206. With no items, only the total row
        /// is shown.
        /// </summary>
        public NebenkostenDetailliert(ELLERELSzenario szenario1)
        {
            szenario = szenario1;
            Titel = "Nebenkosten detailliert";
            int y = 45;
            foreach (NebenkostenDetailliertData daten in szenario.getELLERELDaten().getNebenkostenDetailliertData())
            {
                gesichert.add((NebenkostenDetailliertData)daten.Clone());
                addZeile(daten, y);
                y += 27;
            }
            lblGesamt.Text = "Nebenkosten pro Jahr";
            lblGesamt.Location = new Point(15, y + 5);
            lblGesamt.Size = new Size(180, 22);
            naGesamt.Location = new Point(200, y + 5);
            naGesamt.Size = new Size(110, 22);
            naGesamt.ReadOnly = true;
            naGesamt.TabStop = false;
            this.Controls.Add(lblGesamt);
            this.Controls.Add(naGesamt);
            this.ClientSize = new Size(450, y + 80);
            btnOk.Location = new Point(130, y + 45);
            btnAbbrechen.Location = new Point(240, y + 45);
            btnOk.Click += new EventHandler(btnOk_Click);
            btnAbbrechen.Click += new EventHandler(btnAbbrechen_Click);
            this.FormClosed += new FormClosedEventHandler(NebenkostenDetailliert_FormClosed);
            // Set after all rows exist, so it shows the model's total before any edit.
            naGesamt.Value = szenario.getELLERELDaten().getNebenkostenDetailliertGesamt();
        }

        /// <summary>
        /// The label falls back to the enum name when no text pair is registered for the item type.
        /// </summary>
        private void addZeile(NebenkostenDetailliertData daten, int y)
        {
            UltraLabel label = new UltraLabel();
            EnumTextPair text = EnumTextPairProvider.getEnumTextPair(daten.getTyp());
            label.Text = text != null ? text.getText() : daten.getTyp().ToString();
            label.Location = new Point(15, y);
            label.Size = new Size(180, 22);
            CurrencyInput betrag = new CurrencyInput();
            betrag.Location = new Point(200, y);
            betrag.Size = new Size(110, 22);
            betrag.Value = daten.getNebenkosten();
            UltraComboEditor zahlungsweise = new UltraComboEditor();
            zahlungsweise.Location = new Point(320, y);
            zahlungsweise.Size = new Size(110, 22);
            for (int i = 0; i < ZAHLUNGSWEISEN.Length; i++)
            {
                zahlungsweise.Items.Add(ZAHLUNGSWEISEN[i], ZAHLUNGSWEISEN_TEXT[i]);
            }
            // Assigned before ValueChanged is subscribed below, so filling in the stored frequency
            // does not write it back to the item.
            zahlungsweise.Value = daten.getZahlungsweise();
            // Validated fires only when the field is left, so the model and the total change once
            // per edit rather than on each keystroke.
            betrag.Validated += delegate
            {
                daten.setNebenkosten(betrag.Value);
                naGesamt.Value = szenario.getELLERELDaten().getNebenkostenDetailliertGesamt();
            };
            zahlungsweise.ValueChanged += delegate
            {
                // Values that are not a Zahlungsweise, such as null while the editor is cleared,
                // are ignored so the item always keeps a valid frequency.
                if (zahlungsweise.Value is Zahlungsweise)
                {
                    daten.setZahlungsweise((Zahlungsweise)zahlungsweise.Value);
                    naGesamt.Value = szenario.getELLERELDaten().getNebenkostenDetailliertGesamt();
                }
            };
            this.Controls.Add(label);
            this.Controls.Add(betrag);
            this.Controls.Add(zahlungsweise);
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Closing by any route other than OK, including the window's close box, restores the saved
        /// copies. The total is then taken from whichever list is now in the model, so a cancelled
        /// dialog writes back the old total.
        /// </summary>
        private void NebenkostenDetailliert_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (DialogResult != DialogResult.OK)
            {
                szenario.getELLERELDaten().setNebenkostenDetailliertData(gesichert);
            }
            // Jährliche Nebenkosten zum Berechnungsparameter legen
            szenario.getELLERELDaten().setAktuelleNebenkosten(szenario.getELLERELDaten().getNebenkostenDetailliertGesamt());
        }
    }
}
