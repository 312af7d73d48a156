/*
 * Handles the events of the Umsetzung screen, moving each entered amount, insurer name and
 * checkbox state into the matching object of szenario and then, for most lines, redrawing the
 * screen through fillGUI. Nearly every handler returns early while updating2 is true; chkEU and
 * chkPFI also return while firstStart is true. Checking a box first shows a HinweisUmsetzung
 * dialog when the line's Ampel is Rot or its open coverage lies outside the allowed range, and
 * Cancel unchecks the box again. Typed amounts for the RLS, SKV, GFV, BUS and Unfall lines are
 * clamped by setMinMAX, which shows a message when it changes a value. The two optimizer buttons
 * apply a dialog's results to several lines in one batch, with updating2 held true while they do.
 */
namespace DrateMex.BIO.ApplicationControls
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Linq;
    using System.Windows.Forms;
    using Common_UI.ApplicationImplementation.Base;
    using Common_UI.Components.Input;
    using Common_UI.ApplicationFrames;
    using EvnoTo.BIO;
    using Common_UI;
    using EvnoTo.BIO.Model.SzenarioDaten;
    using EvnoTo.BIO.Types.Enum;
    using Infragistics.Win.UltraWinEditors;

    public partial class Umsetzung : UIBasis
    {
        /// <summary>
        /// Switches every direct child of the panel's ClientArea between an input and a locked
        /// state; nested controls and controls of other types are left alone.
        /// </summary>
        private void setControlsReadOnly(Infragistics.Win.Misc.UltraPanel panel, bool isreadonly)
        {
            if (isreadonly)
            {
                // Locking also clears values: currency inputs drop to 0.00 and text editors to an
                // empty string. Text editors also lose their tab stop and get the grey Control
                // background so they look disabled.
                foreach (Control c in panel.ClientArea.Controls)
                {
                    if (c is CurrencyInput)
                    {
                        (c as CurrencyInput).Value = 0.00m;
                        (c as CurrencyInput).ReadOnly = true;
                    }
                    else if (c is UltraTextEditor)
                    {
                        c.Text = String.Empty;
                        (c as UltraTextEditor).ReadOnly = true;
                        (c as UltraTextEditor).TabStop = false;
                        c.BackColor = SystemColors.Control;
                    }
                    else if (c is Infragistics.Win.Misc.UltraButton)
                    {
                        c.Enabled = false;
                    }
                }
            }
            else
            {
                // Unlocking reverses only ReadOnly, the background colour and button enablement.
                // Values cleared while locked stay cleared, and TabStop is not set back here.
                foreach (Control c in panel.ClientArea.Controls)
                {
                    if (c is CurrencyInput)
                    {
                        (c as CurrencyInput).ReadOnly = false;
                    }
                    else if (c is UltraTextEditor)
                    {
                        (c as UltraTextEditor).ReadOnly = false;
                        c.BackColor = SystemColors.Window;
                    }
                    else if (c is Infragistics.Win.Misc.UltraButton)
                    {
                        c.Enabled = true;
                    }
                }
            }
        }

        /// <summary>
        /// The premium handlers copy the editor's value into the Umsetzung object only while that
        /// line is marked for Umsetzung. Otherwise the typed value is not stored.
        /// </summary>
        private void neBeitrag_Unfall_Validated(object sender, EventArgs e)
        {
            // updating2 stops this handler from writing back into the model while that flag is
            // set, for example during the optimizer loops further down.
            if (updating2)
                return;
            if (szenario.getUmsetzungUnfall().isUmsetzen())
            {
                szenario.getUmsetzungUnfall().setMonatlicherBeitrag(neBeitrag_Unfall.Value);
            }
        }

        private void neBeitrag_KTG_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (szenario.getUmsetzungKrankentagegeld().isUmsetzen())
            {
                // For this line the premium edit also counts as a change to the default Umsetzung,
                // so the flag is set before the amount is stored.
                szenario.getUmsetzungKrankentagegeld().setDefaultUmgesetzteAbsicherungGeandert(true);
                szenario.getUmsetzungKrankentagegeld().setMonatlicherBeitrag(neBeitrag_KTG.Value);
            }
        }

        private void neBeitrag_PFI_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (szenario.getUmsetzungPflegefallI().isUmsetzen())
            {
                szenario.getUmsetzungPflegefallI().setMonatlicherBeitrag(neBeitrag_PFI.Value);
            }
        }

        /// <summary>
        /// The insurer name is stored from the editor's text whenever validation fires and the line
        /// is marked for Umsetzung. These text handlers do not check updating2.
        /// </summary>
        private void txtUnfall_Validated(object sender, EventArgs e)
        {
            if (szenario.getUmsetzungUnfall().isUmsetzen())
            {
                szenario.getUmsetzungUnfall().setVersicherer(txtUnfall.Text);
            }
        }

        private void txtKTG_Validated(object sender, EventArgs e)
        {
            if (szenario.getUmsetzungKrankentagegeld().isUmsetzen())
            {
                szenario.getUmsetzungKrankentagegeld().setVersicherer(txtKTG.Text);
            }
        }

        private void txtPFI_Validated(object sender, EventArgs e)
        {
            if (szenario.getUmsetzungPflegefallI().isUmsetzen())
            {
                szenario.getUmsetzungPflegefallI().setVersicherer(txtPFI.Text);
            }
        }

        /// <summary>
        /// Forces a value into the range minWert to maxWert, with both ends inclusive. With min 100
        /// and max 5000, an input of 50 shows the minimum message and returns 100, 6000 shows the
        /// maximum message and returns 5000, and 300 comes back unchanged. Every call in this class
        /// leaves showMessage at true, so each clamp opens a modal box.
        /// </summary>
        private decimal setMinMAX(decimal aktuellerWert, decimal minWert, decimal maxWert, bool showMessage = true)
        {
            if (aktuellerWert < minWert)
            {
                if (showMessage)
                    new CustomMessageBox(String.Format("Der eingegebene Betrag muss mindestens {0:C} betragen.", minWert), "Hinweis").ShowDialog();
                aktuellerWert = minWert;
            }
            else if (aktuellerWert > maxWert)
            {
                if (showMessage)
                    new CustomMessageBox(String.Format("Der eingegebene Betrag darf nicht höher als {0:C}. sein", maxWert), "Hinweis").ShowDialog();
                aktuellerWert = maxWert;
            }
            return aktuellerWert;
        }

        private void neUmgesetzteVersicherungssumme_Unfall_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (szenario.getUmsetzungUnfall().isUmsetzen())
            {
                szenario.getUmsetzungUnfall().setDefaultUmgesetzteAbsicherungGeandert(true);
                // The bounds come from getUnfall, not from the Umsetzung object. The clamping
                // dialog appears before the value is stored, and fillGUI then shows the clamped
                // number.
                szenario.getUmsetzungUnfall().setUmgesetzteVersicherungssumme(setMinMAX(neUmgesetzteVersicherungssumme_Unfall.Value, szenario.getUnfall().getMinVersicherungssummeCL(), (int)szenario.getUnfall().getMaxVersicherungssummeCL()));
                fillGUI();
            }
        }

        private void neUmgesetzteVersicherungssumme_EU_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (szenario.getUmsetzungEu().isUmsetzen())
            {
                // The value for this line is stored as entered, with no range check and no redraw.
                szenario.getUmsetzungEu().setUmgesetzteVersicherungssumme(neUmgesetzteVersicherungssumme_EU.Value);
            }
        }

        private void neUmgesetzteVersicherungssumme_KTG_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (szenario.getUmsetzungKrankentagegeld().isUmsetzen())
            {
                szenario.getUmsetzungKrankentagegeld().setDefaultUmgesetzteAbsicherungGeandert(true);
                szenario.getUmsetzungKrankentagegeld().setUmgesetzteVersicherungssumme(neUmgesetzteVersicherungssumme_KTG.Value);
            }
        }

        private void neUmgesetzteVersicherungssumme_PFI_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (szenario.getUmsetzungPflegefallI().isUmsetzen())
            {
                szenario.getUmsetzungPflegefallI().setDefaultUmgesetzteAbsicherungGeandert(true);
                szenario.getUmsetzungPflegefallI().setUmgesetzteVersicherungssumme(neUmgesetzteVersicherungssumme_PFI.Value);
            }
        }

        private void neUmgesetzteVersicherungssumme_RLS_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            // Only passes the value on; the comparison, clamping and redraw all happen in
            // setLeistungRLS.
            setLeistungRLS(neUmgesetzteVersicherungssumme_RLS.Value);
        }


        /// <summary>
        /// Applies a new benefit to the RLS line, but only when that line is marked for Umsetzung
        /// and the value differs from the stored benefit.
        /// </summary>
        private void setLeistungRLS(decimal newValue)
        {
            if (szenario.getRLS().isUmsetzen())
            {
                decimal currval = szenario.getRLS().getLeistung();

                // If the value is unchanged, nothing is stored, no dialog appears and the screen
                // is not redrawn.
                if (currval != newValue)
                {
                    // On the first manual change, the stored desired sum is pulled into the
                    // min/max range before the line is marked as changed. This clamp can show its
                    // own message box before the one for the new value.
                    if (!szenario.getRLS().isDefaultGeandert())
                    {
                        szenario.getRLS().setGewuenschteVersicherungssumme(setMinMAX(szenario.getRLS().getGewuenschteVersicherungssumme(), szenario.getRLS().getMinLeistung(), szenario.getRLS().getMaxLeistung()));
                    }
                    szenario.getRLS().setDefaultGeandert(true);
                    // For example, with min 1000, max 20000 and a stored benefit of 5000, an entry
                    // of 25000 shows the maximum message and stores 20000.
                    szenario.getRLS().setLeistung(setMinMAX(newValue, szenario.getRLS().getMinLeistung(), szenario.getRLS().getMaxLeistung()));

                    fillGUI();
                }

            }
        }

        /// <summary>
        /// Turns the Unfall line on or off. If the line is being switched on and its Ampel from the
        /// existing coverage is Rot, the user must confirm first.
        /// </summary>
        private void chkUnfall_CheckedChanged(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (chkUnfall.Checked)
            {
                // The Ampel list is indexed by the numeric value of the En_SparteID entry.
                if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get((int)DBEnums.En_SparteID.BUK) == Ampel.Rot)
                {
                    DrateMex.BIO.ApplicationFrames.HinweisUmsetzung hf = new DrateMex.BIO.ApplicationFrames.HinweisUmsetzung(null, string.Empty, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    DialogResult res = hf.ShowDialog();
                    if (res == DialogResult.Cancel)
                    {
                        // Setting Checked inside its own CheckedChanged handler raises the event
                        // again. That nested call runs this handler for the unchecked state before
                        // the outer call goes on, now also seeing Checked as false.
                        chkUnfall.Checked = false;
                    }
                }
            }
            // The Umsetzung flag and the change marker are written for both states of the box,
            // including after a cancelled confirmation.
            szenario.getUmsetzungUnfall().setDefaultUmsetzungSetzenGeandert(true);
            szenario.getUmsetzungUnfall().setUmsetzen(chkUnfall.Checked);
            fillGUI();
        }

        private void chkSKV_CheckedChanged(object sender, EventArgs e)
        {
            // calcTyp is set before the updating2 check; it only tells the confirmation dialog
            // which calculator type to use.
            SyraNor.Quotes.QuariNia.Enums.Calculator_Types calcTyp = SyraNor.Quotes.QuariNia.Enums.Calculator_Types.SKV;
            if (updating2)
                return;
            if (chkSKV.Checked)
            {
                var gew = szenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                // Confirmation is asked when the open coverage falls below the minimum or above
                // the maximum benefit. Inside the range, the box switches on without a dialog.
                if (gew < szenario.getSKV().getMinLeistung() || gew > szenario.getSKV().getMaxLeistung())
                {
                    DrateMex.BIO.ApplicationFrames.HinweisUmsetzung hf = new DrateMex.BIO.ApplicationFrames.HinweisUmsetzung(calcTyp, string.Empty, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    DialogResult res = hf.ShowDialog();
                    if (res == DialogResult.Cancel)
                    {
                        chkSKV.Checked = false;
                    }
                }
            } 
            // The model object works out its own Umsetzung from the box state and the three rent
            // values of the form. This handler does not call fillGUI.
            szenario.getSKV().setzeUmsetzung(chkSKV.Checked, true, false, volleErwerbsminderungsrente: volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente: teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU: rentenhoeheteilweiseBU);
        }

        private void chkEU_CheckedChanged(object sender, EventArgs e)
        {
            // firstStart is checked as well as updating2, so the initial setup of this box does
            // not change the model.
            if (firstStart || updating2)
                return;
            if (chkEU.Checked)
            {
                // For this line either Ampel being Rot is enough: the one from the existing
                // coverage or the one after Umsetzung.
                if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get((int)DBEnums.En_SparteID.EVR) == Ampel.Rot
                    || szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get((int)DBEnums.En_SparteID.EVR) == Ampel.Rot)
                {
                    string text = "Im Falle der Erwerbsunfähigkeit besteht unter Berücksichtigung der bestehenden und ggf. neu umgesetzten Absicherung (Berufs- und/oder Grundfähigkeitsrente) kein bzw. nur ein niedriger Absicherungsbedarf. Durch die Mindestrente der Erwerbsunfähigkeitsversicherung ergibt sich ggf. eine Überdeckung.\nMöchten Sie die Umsetzung dennoch tätigen?";
                    // Unlike the other confirmations, a fixed warning text is passed here instead
                    // of an empty string.
                    DrateMex.BIO.ApplicationFrames.HinweisUmsetzung hf = new DrateMex.BIO.ApplicationFrames.HinweisUmsetzung(null, text, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    DialogResult res = hf.ShowDialog();
                    if (res == DialogResult.Cancel)
                    {
                        chkEU.Checked = false;
                    }
                }
            }
            decimal absicherungEU;
            // isUmsetzen is read before setUmsetzen. So the remaining gap is used when the line
            // was off before this change, and 0 is used when it was already on.
            if (!szenario.getUmsetzungEu().isUmsetzen())
            {
                absicherungEU = szenario.getErwerbsunfaehigkeit().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente);
            }
            else
            {
                absicherungEU = 0;
            }
            szenario.getUmsetzungEu().setUmsetzen(chkEU.Checked);
            // A negative gap is floored at zero. For example, a gap of -200 stores 0, and a gap of
            // 800 stores 800.
            szenario.getUmsetzungEu().setUmgesetzteVersicherungssumme(Math.Max(absicherungEU, 0));
            fillGUI();
        }

        private void chkGFV_CheckedChanged(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (chkGFV.Checked)
            {
                // The amount already put in place is subtracted from the open coverage. For
                // example, open coverage 1500 minus 500 already in place gives 1000; with a
                // minimum of 1200 the dialog appears.
                var gew = szenario.getGFV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU) - szenario.getGFV().getUmgesetzteVersicherungssummeGesamt();
                if (gew < szenario.getGFV().getMinLeistung() || gew > szenario.getGFV().getMaxLeistung())
                {
                    DrateMex.BIO.ApplicationFrames.HinweisUmsetzung hf = new DrateMex.BIO.ApplicationFrames.HinweisUmsetzung(SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GFV, string.Empty, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    DialogResult res = hf.ShowDialog();
                    if (res == DialogResult.Cancel)
                    {
                        chkGFV.Checked = false;
                    }
                }
            }
            szenario.getGFV().setzeUmsetzung(chkGFV.Checked, true, false, volleErwerbsminderungsrente: volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente: teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU: rentenhoeheteilweiseBU);
        }

        /// <summary>
        /// Same pattern as chkUnfall, but it checks the KTG entry of the Ampel list.
        /// </summary>
        private void chkKTG_CheckedChanged(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (chkKTG.Checked)
            {
                if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get((int)DBEnums.En_SparteID.KTG) == Ampel.Rot)
                {
                    DrateMex.BIO.ApplicationFrames.HinweisUmsetzung hf = new DrateMex.BIO.ApplicationFrames.HinweisUmsetzung(null, string.Empty, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    DialogResult res = hf.ShowDialog();
                    if (res == DialogResult.Cancel)
                    {
                        chkKTG.Checked = false;
                    }
                }
            }
            szenario.getUmsetzungKrankentagegeld().setDefaultUmsetzungSetzenGeandert(true);
            szenario.getUmsetzungKrankentagegeld().setUmsetzen(chkKTG.Checked);
            fillGUI();
        }

        private void chkPFI_CheckedChanged(object sender, EventArgs e)
        {
            // Like chkEU, this handler ignores changes during firstStart.
            if (firstStart || updating2)
                return;
            if (chkPFI.Checked)
            {
                // This line is checked against the Pflegestufen Ampel list at the Stufe1PV entry,
                // not against the list of lines.
                if (szenario.getAbwuenscheLuecke().getEignungPflegestufenNachBestehenderVersorgung().get((int)DBEnums.En_Pflegestufen.Stufe1PV) == Ampel.Rot)
                {
                    DrateMex.BIO.ApplicationFrames.HinweisUmsetzung hf = new DrateMex.BIO.ApplicationFrames.HinweisUmsetzung(null, string.Empty, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    DialogResult res = hf.ShowDialog();
                    if (res == DialogResult.Cancel)
                    {
                        chkPFI.Checked = false;
                    }
                }
            }
            szenario.getUmsetzungPflegefallI().setDefaultUmsetzungSetzenGeandert(true);
            szenario.getUmsetzungPflegefallI().setzteUmsetzen(chkPFI.Checked);
            fillGUI();
        }

        /// <summary>
        /// Same pattern as chkSKV, with the RLS_Optimal calculator type.
        /// </summary>
        private void chkRLS_CheckedChanged(object sender, EventArgs e)
        {
            SyraNor.Quotes.QuariNia.Enums.Calculator_Types calcTyp = SyraNor.Quotes.QuariNia.Enums.Calculator_Types.RLS_Optimal;
            if (updating2)
                return;
            if (chkRLS.Checked)
            {
                var gew = szenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                if (gew < szenario.getRLS().getMinLeistung() || gew > szenario.getRLS().getMaxLeistung())
                {
                    DrateMex.BIO.ApplicationFrames.HinweisUmsetzung hf = new DrateMex.BIO.ApplicationFrames.HinweisUmsetzung(calcTyp, string.Empty, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    DialogResult res = hf.ShowDialog();
                    if (res == DialogResult.Cancel)
                    {
                        chkRLS.Checked = false;
                    }
                }
            }
            szenario.getRLS().setzeUmsetzung(chkRLS.Checked, true, false, volleErwerbsminderungsrente: volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente: teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU: rentenhoeheteilweiseBU);
        }

        private void neUmgesetzteVersicherungssumme_SKV_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            setLeistungSKV(neUmgesetzteVersicherungssumme_SKV.Value);
        }

        /// <summary>
        /// Works like setLeistungRLS for the SKV line, including the clamping of the desired sum on
        /// the first manual change.
        /// </summary>
        private void setLeistungSKV(decimal newValue)
        {
            if (szenario.getSKV().isUmsetzen())
            {
                decimal currval = szenario.getSKV().getLeistung();

                if (currval != newValue)
                {
                    if (!szenario.getSKV().isDefaultGeandert())
                    {
                        szenario.getSKV().setGewuenschteVersicherungssumme(setMinMAX(szenario.getSKV().getGewuenschteVersicherungssumme(), szenario.getSKV().getMinLeistung(), szenario.getSKV().getMaxLeistung()));
                    }
                    szenario.getSKV().setDefaultGeandert(true);
                    szenario.getSKV().setLeistung(setMinMAX(newValue, szenario.getSKV().getMinLeistung(), szenario.getSKV().getMaxLeistung()));

                    fillGUI();
                }

            }
        }

        private void neUmgesetzteVersicherungssumme_GFV_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            setLeistungGFV(neUmgesetzteVersicherungssumme_GFV.Value);
        }

        private void setLeistungGFV(decimal newValue)
        {
            // The value is applied only while the editor is writable, so validation of a read-only
            // field does not change the benefit.
            if (szenario.getGFV().isUmsetzen() && !neUmgesetzteVersicherungssumme_GFV.ReadOnly)
            {
                decimal currval = szenario.getGFV().getLeistung();

                if (currval != newValue)
                {
                    // Here the line is marked as changed without clamping the desired sum first.
                    szenario.getGFV().setDefaultGeandert(true);
                    szenario.getGFV().setLeistung(setMinMAX(newValue, szenario.getGFV().getMinLeistung(), szenario.getGFV().getMaxLeistung()));

                    fillGUI();
                }
            }
        }

        private void chkBUS_CheckedChanged(object sender, EventArgs e)
        {
            SyraNor.Quotes.QuariNia.Enums.Calculator_Types calcTyp = SyraNor.Quotes.QuariNia.Enums.Calculator_Types.BUS;
            if (updating2)
                return;
            if (chkBUS.Checked)
            {
                // The check is the same as for GFV: open coverage minus what is already in place,
                // compared against the min/max benefit.
                var gew = szenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU) - szenario.getBUS().getUmgesetzteVersicherungssummeGesamt();
                if (gew < szenario.getBUS().getMinLeistung() || gew > szenario.getBUS().getMaxLeistung())
                {
                    DrateMex.BIO.ApplicationFrames.HinweisUmsetzung hf = new DrateMex.BIO.ApplicationFrames.HinweisUmsetzung(calcTyp, string.Empty, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    DialogResult res = hf.ShowDialog();
                    if (res == DialogResult.Cancel)
                    {
                        chkBUS.Checked = false;
                    }
                }
            }
            szenario.getBUS().setzeUmsetzung(chkBUS.Checked, true, false, volleErwerbsminderungsrente: volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente: teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU: rentenhoeheteilweiseBU);
        }

        private void txtEU_Validated(object sender, EventArgs e)
        {
            if (szenario.getUmsetzungEu().isUmsetzen())
            {
                szenario.getUmsetzungEu().setVersicherer(txtEU.Text);
            }
        }

        private void neBeitrag_EU_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            if (szenario.getUmsetzungEu().isUmsetzen())
            {
                szenario.getUmsetzungEu().setDefaultUmgesetzteAbsicherungGeandert(true);
                szenario.getUmsetzungEu().setMonatlicherBeitrag(neBeitrag_EU.Value);
            }
        }

        private void neUmgesetzteVersicherungssumme_BUS_Validated(object sender, EventArgs e)
        {
            if (updating2)
                return;
            setLeistungBUS(neUmgesetzteVersicherungssumme_BUS.Value);
        }

        private void setLeistungBUS(decimal newValue)
        {
            // As for GFV, the line must be marked for Umsetzung and the editor must be writable.
            if (szenario.getBUS().isUmsetzen() && !neUmgesetzteVersicherungssumme_BUS.ReadOnly)
            {
                decimal currval = szenario.getBUS().getLeistung();

                if (currval != newValue)
                {
                    // Only the clamped benefit is stored; the default-changed marker is not set
                    // for this line.
                    szenario.getBUS().setLeistung(setMinMAX(newValue, szenario.getBUS().getMinLeistung(), szenario.getBUS().getMaxLeistung()));

                    fillGUI();
                }
            }
        }

        /// <summary>
        /// Opens the premium entry dialog modally. Nothing is read back from it afterwards.
        /// </summary>
        private void calcButtonBUS_Click(object sender, EventArgs e)
        {
            DrateMex.BIO.ApplicationFrames.BeitragsErfassung.Erfassung_BUS form = new ApplicationFrames.BeitragsErfassung.Erfassung_BUS();
            form.ShowDialog();
        }

        /// <summary>
        /// Counts how many of the four lines have an Ampel other than Grau in the existing
        /// coverage. The count is only compared against zero.
        /// </summary>
        private bool canStartBeitragsoptimierer()
        {
            int count = 0;
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get((int)DBEnums.En_SparteID.GFV) != Ampel.Grau)
                count += 1;
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get((int)DBEnums.En_SparteID.SKV) != Ampel.Grau)
                count += 1;
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get((int)DBEnums.En_SparteID.RLS) != Ampel.Grau)
                count += 1;
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get((int)DBEnums.En_SparteID.BUS) != Ampel.Grau)
                count += 1;
            // For example, if all four are Grau the count stays 0, the result is false and the
            // optimizer button does nothing.
            return count > 0;
        }

        private void btnBeitragsoptimierer_Click(object sender, EventArgs e)
        {
            if (!canStartBeitragsoptimierer())
                return;

            // Returns before this point if canStartBeitragsoptimierer is false, so neither the
            // dialog nor fillGUI runs in that case.
            DrateMex.BIO.ApplicationFrames.BeitragsoptimiererForm opt = new ApplicationFrames.BeitragsoptimiererForm();
            DialogResult res = opt.ShowDialog();
            if (res == DialogResult.OK)
            {
                // While updating2 is true, any of this class's handlers that fire during the batch
                // return early instead of writing into the model.
                updating2 = true;
                foreach (EvnoTo.BIO.BeitragLeistungData beit in opt.beitragsOptimum1.Beitraege)
                {
                    ILebensversicherungVALBEREL le = null;
                    // Result keys are matched to the four model objects. A key that matches none
                    // of them leaves le null and is skipped.
                    switch (beit.Key)
                    {
                        case "SKV":
                            le = szenario.getSKV();
                            break;
                        case "RLS":
                            le = szenario.getRLS();
                            break;
                        case "BUS":
                            le = szenario.getBUS();
                            break;
                        case "GFV":
                            le = szenario.getGFV();
                            break;
                    }
                    if (le != null)
                    {
                        // The Umsetzung state is applied first, so a line that ends up on can then
                        // take its benefit.
                        le.setzeUmsetzung(beit.Umsetzung, false, false, volleErwerbsminderungsrente: volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente: teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU: rentenhoeheteilweiseBU);
                        if (beit.Umsetzung)
                        {
                            le.setDefaultGeandert(true);
                            // The optimizer's current benefit is stored directly, without
                            // setMinMAX, so no range messages appear during the batch.
                            le.setLeistung(beit.AktuelleLeistung);
                        }
                    }
                }
                updating2 = false;
            }
            // The screen is redrawn after the dialog closes, whether it returned OK or not.
            fillGUI();
        }

        /// <summary>
        /// Works like btnBeitragsoptimierer but only maps the BUS and GFV keys and passes true as
        /// the second Umsetzung argument. It has no canStart check.
        /// </summary>
        private void btnRentenoptimierer_Click(object sender, EventArgs e)
        {
            DrateMex.BIO.ApplicationFrames.RentenoptimiererForm opt = new ApplicationFrames.RentenoptimiererForm();
            DialogResult res = opt.ShowDialog();
            if (res == DialogResult.OK)
            {
                updating2 = true;
                foreach (EvnoTo.BIO.BeitragLeistungData beit in opt.beitragsOptimum1.Beitraege)
                {
                    ILebensversicherungVALBEREL le = null;
                    switch (beit.Key)
                    {
                        case "BUS":
                            le = szenario.getBUS();
                            break;
                        case "GFV":
                            le = szenario.getGFV();
                            break;
                    }
                    if (le != null)
                    {
                        le.setzeUmsetzung(beit.Umsetzung, true, false, volleErwerbsminderungsrente: volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente: teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU: rentenhoeheteilweiseBU);
                        if (beit.Umsetzung)
                        {
                            le.setDefaultGeandert(true);
                            // The value stored as the benefit here is the result's
                            // AktuellerBeitrag.
                            le.setLeistung(beit.AktuellerBeitrag);
                        }
                    }
                }
                updating2 = false;
            }
            fillGUI();
        }

        private void detailArbeitskraft_Click(object sender, EventArgs e)
        {
            // The three rent values of the form are passed so the overview uses the same figures
            // as this screen.
            DrateMex.BIO.ApplicationFrames.UebersichtArbeitskraftabsicherung form = new ApplicationFrames.UebersichtArbeitskraftabsicherung(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            form.ShowDialog();
        }

        private void btnLegende_Click(object sender, EventArgs e)
        {
            // Opens the legend modally with a fixed heading text.
            DrateMex.BIO.ApplicationFrames.LegendeUmsetzung form = new ApplicationFrames.LegendeUmsetzung("Absicherungsbedarf nach Risikofragen, bestehender und neu umgesetzter Absicherung");
            form.ShowDialog();
        }

        private void calcButtonSKV_Click(object sender, EventArgs e)
        {
            // Each calc button opens its line's premium entry dialog modally and ignores its
            // result.
            DrateMex.BIO.ApplicationFrames.BeitragsErfassung.Erfassung_SKV form = new ApplicationFrames.BeitragsErfassung.Erfassung_SKV();
            form.ShowDialog();
        }

        private void calcButtonGFV_Click(object sender, EventArgs e)
        {
            DrateMex.BIO.ApplicationFrames.BeitragsErfassung.Erfassung_GFV form = new ApplicationFrames.BeitragsErfassung.Erfassung_GFV();
            form.ShowDialog();
        }

        private void calcButtonRLS_Click(object sender, EventArgs e)
        {
            DrateMex.BIO.ApplicationFrames.BeitragsErfassung.Erfassung_RLS form = new ApplicationFrames.BeitragsErfassung.Erfassung_RLS();
            form.ShowDialog();
        }
    }
}
