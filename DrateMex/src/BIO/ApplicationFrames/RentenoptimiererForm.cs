/*
 * Lets the user split a monthly income gap on loss of working capacity between two scenario
 * products, BUS and GFV, and see how well the gap is covered. The constructor gets statutory
 * disability figures from GRVService, takes the gap from the BUS product, and loads one entry per
 * product into beitragsOptimum1. It then either works out a proposal in berechneVorschlag or shows
 * the saved values through SetUIControls. Later edits in the product control go to
 * beitragsOptimum1_ValuesChangedEvent, which recalculates premiums and redraws the summary bar
 * bOpt1 and the coverage label. Closing without OK hands the startup implementation flags back to
 * both products.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.BIO;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Types.Enum;
using DrateMex.BIO.ApplicationFrames.BeitragsErfassung;
using DrateMex.BIO.CustomControls;
using DrateMex.BIO.CustomControls.Beitragsoptimierer;
using DrateMex.BIO.Print;
using ZaldeNor.GRV.Input;
using Common_Base.Application;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Print;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.UserConfig;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Drawing;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinMaskedEdit;
using EvnoTo.BIO.Model.Szenariodaten;

namespace DrateMex.BIO.ApplicationFrames
{
    /// <summary>
    /// A detail dialog whose state lives in the readonly startup values, the two running totals and
    /// the fake summary entry, which all its methods share.
    /// </summary>
    public class RentenoptimiererForm : UIDetailmasken
    {
        /// <summary>
        /// The three statutory pension figures are read once from the GRV output. They are reused
        /// for the gap, the proposal and the flag restore on closing.
        /// </summary>
        private readonly decimal rentenhoeheteilweiseBU;
        private readonly BIOSzenario szenario;
        private readonly decimal teilweiseErwerbsminderungsrente;
        /// <summary>
        /// Monthly gap fixed at construction. Every later deckungsluecke and every bar scale is
        /// measured against it.
        /// </summary>
        private readonly decimal versorgungsluecke;
        private readonly decimal volleErwerbsminderungsrente;
        /// <summary>
        /// Implementation flags as they were before the dialog could change them; OnFormClosing
        /// passes them back when the result is not OK.
        /// </summary>
        private readonly bool oldUmsetzenBUS;
        private readonly bool oldUmsetzenGFV;

        /// <summary>
        /// Sum of AktuellerBeitrag over all product entries. It is reset and rebuilt on every
        /// SetUIControls call.
        /// </summary>
        private decimal betragZuverteilenGesamt;
        /// <summary>
        /// Gap minus summed benefit. Its sign picks which branch setLabelUeberUnterdeckung shows.
        /// </summary>
        private decimal deckungsluecke;

        private IContainer components;

        /// <summary>
        /// Summary entry for bOpt1 that is never added to Beitraege. SetUIControls fills it and
        /// hands it over, and the change handler updates its totals.
        /// </summary>
        private readonly BeitragLeistungData fake = new BeitragLeistungData();

        /// <summary>
        /// Grau holds only until the constructor overwrites it from the scenario's rating list.
        /// </summary>
        private readonly Ampel ampelAtStartup = Ampel.Grau;

        /// <summary>
        /// bOpt1 is set to disabled premium input here and again in OnLoad and SetUIControls.
        /// </summary>
        public RentenoptimiererForm()
        {
            // Must run first, because every control field used below is null until it is created
            // here.
            InitializeComponent();

            bOpt1.SetDiasableBeitrag(true);

            registerKeyEventHandler(this);
            btnLegendePfeileFarbe.Appearance.Image = ResourceHelper.getResourceImage("Buch.png");

            // Kunde comes from the base form; the cast throws if its scenario is not a
            // BIOSzenario.
            szenario = (BIOSzenario)Kunde.getSzenario();

            // The GRV input is built from the customer, and the service's output supplies the
            // three disability figures read next.
            IInputGRV inputGRV = new InputGRV(Kunde, Common_Base_Calc.Types.Enums.VIPA.PFK);

            ZaldeNor.GRV.Output.IOutputGRV outputGRV = new GRVService(inputGRV).getOutputGRV();

            volleErwerbsminderungsrente = outputGRV.getVolleErwerbsminderungsrente();
            teilweiseErwerbsminderungsrente = outputGRV.getTeilweiseErwerbsminderungsrente();
            rentenhoeheteilweiseBU = outputGRV.getRentenhoeheteilweiseBU();

            // The original implementation flags are kept so OnFormClosing can restore them when
            // the dialog is not confirmed.
            oldUmsetzenBUS = szenario.getBUS().isUmsetzen();
            oldUmsetzenGFV = szenario.getGFV().isUmsetzen();

            // The gap is the part left open after the three statutory figures, as the BUS product
            // computes it.
            versorgungsluecke = szenario.getBUS()
                                        .getOffeneAbsicherungCL(
                                            volleErwerbsminderungsrente,
                                            teilweiseErwerbsminderungsrente,
                                            rentenhoeheteilweiseBU);

            // BUS is added before GFV, so later code can address BUS as Beitraege[0] and GFV as
            // Beitraege[1].
            var beitragsListe = new ListJN<ILebensversicherungVALBEREL>();
            beitragsListe.add(szenario.getBUS());
            beitragsListe.add(szenario.getGFV());

            // The rating from index 3 is the starting point that setLabelUeberUnterdeckung passes
            // to AbwuenscheLuecke.getAmpel.
            ampelAtStartup = szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3);

            // Both totals collect only products already marked for implementation and are passed
            // on to SetUIControls.
            decimal aktuellerBeitrag = 0;
            decimal aktuelleLeistung = 0;

            // csBUS is the darker colour and csGFV the lighter one. SetUIControls uses the same
            // pair on the summary bar, with the dark part for BUS.
            var csBUS = (ColorJN)Color.FromArgb(37, 82, 130);
            var csGFV = (ColorJN)Color.FromArgb(98, 182, 240);

            var pseudoInc = 0;

            foreach (ILebensversicherungVALBEREL produktdaten in beitragsListe)
            {
                var beitrag = new BeitragLeistungData
                              {
                                  Text = produktdaten.getTextShort(),
                                  Key = produktdaten.getKey(),
                                  MaxValue = produktdaten.getMaxLeistung(),
                                  MinValue = produktdaten.getMinLeistung(),
                                  IstLeistungMonatswert = produktdaten.isProduktMitMonatlicherLeistung(),
                                  Umsetzung = produktdaten.isUmsetzen()
                              };
                // A key other than BUS or GFV keeps the default colour and gets no entry form
                // type.
                switch (beitrag.Key)
                {
                    case "BUS":
                        beitrag.Color = csBUS;
                        beitrag.CalcButtonForm = typeof (Erfassung_BUS);
                        break;
                    case "GFV":
                        beitrag.Color = csGFV;
                        beitrag.CalcButtonForm = typeof (Erfassung_GFV);
                        break;
                }

                // For a product already marked for implementation, the benefit is stored in
                // AktuellerBeitrag and the premium in AktuelleLeistung. The labels in
                // SetUIControls are swapped to match.
                if (produktdaten.isUmsetzen())
                {
                    beitrag.AktuellerBeitrag = produktdaten.getLeistung();
                    beitrag.AktuelleLeistung = produktdaten.getBeitrag();
                    aktuelleLeistung += produktdaten.getLeistung();
                    aktuellerBeitrag += produktdaten.getBeitrag();
                    pseudoInc++;
                }
                else
                {
                    beitrag.AktuelleLeistung = 0;
                    beitrag.AktuellerBeitrag = 0;
                    // An unmarked product starts locked with zero values, so the user cannot move
                    // it until a proposal unlocks it.
                    beitrag.Locked = true;
                }

                // Entries are appended in list order, which keeps the BUS-then-GFV index order.
                beitragsOptimum1.Beitraege.Add(beitrag);
            }


            // pseudoInc counts the products already marked for implementation. With none marked, a
            // proposal is worked out; otherwise the saved values are shown as they are.
            if (pseudoInc == 0)
            {
                // berechneVorschlag also sets implementation flags on the scenario itself, which a
                // cancel later undoes.
                berechneVorschlag();
            }
            else
            {
                // aktuelleLeistung here holds the summed benefit and aktuellerBeitrag the summed
                // premium, in that order.
                SetUIControls(aktuelleLeistung, aktuellerBeitrag);
            }


            // The handler is attached last, so the setup above does not trigger a recalculation.
            beitragsOptimum1.ValuesChangedEvent += beitragsOptimum1_ValuesChangedEvent;
        }

        /// <summary>
        /// Runs after the constructor, once the form is about to be shown.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            // Sets bOpt1's premium input to disabled again after base.OnLoad has run.
            bOpt1.SetDiasableBeitrag(true);
        }

        /// <summary>
        /// betragZuverteilenGesamt adds up the benefit of every product, because AktuellerBeitrag
        /// holds the benefit here.
        /// </summary>
        private void SetUIControls(decimal aktuelleLeistung, decimal aktuellerBeitrag)
        {
            // Reset needed because this method runs again after every proposal.
            betragZuverteilenGesamt = 0;
            foreach (BeitragLeistungData beitrag in beitragsOptimum1.Beitraege)
            {
                betragZuverteilenGesamt += beitrag.AktuellerBeitrag;
            }

            // Both fields are written before the ranges below, so they show the new amounts even
            // when the controls are rebuilt.
            txtVerfuegbarerBeitrag.Value = betragZuverteilenGesamt;
            neVersorgungsluecke.Value = versorgungsluecke;


            // The range of the product control must hold the larger of the total benefit and the
            // total premium.
            decimal maxValue = aktuelleLeistung > betragZuverteilenGesamt ? aktuelleLeistung : betragZuverteilenGesamt;
            // A positive deckungsluecke is a remaining gap; a negative one is overcoverage, which
            // setLabelUeberUnterdeckung shows as a positive amount.
            deckungsluecke = versorgungsluecke - betragZuverteilenGesamt;


            // Sets the product control range from 0 up to maxValue before it redraws.
            beitragsOptimum1.InitializeBeitragsControl(0, maxValue, false);
            beitragsOptimum1.lblBeitrag.Text = "Rentenleistung:";
            beitragsOptimum1.lblRente.Text = "Vorsorgebeitrag:";
            // The lock icons are hidden again after the control is initialised; the change handler
            // does the same after each edit.
            beitragsOptimum1.hideLock();
            beitragsOptimum1.RefreshUI();

            // The summary bar is scaled to the larger of the total benefit and the gap, so both
            // fit on it.
            decimal maxZuVerteilen = betragZuverteilenGesamt > versorgungsluecke
                                         ? betragZuverteilenGesamt
                                         : versorgungsluecke;

            // Example: benefit total 900 and gap 1200 give maxZuVerteilen 1200 and a summary
            // maximum of 1205.
            fake.Text = "gesamte\r\nArbeitskraftabsicherung";
            fake.MinValue = 0;
            // The extra 5 above the range keeps the summary bar's maximum above the largest value
            // it shows.
            fake.MaxValue = maxZuVerteilen + 5;
            // Same swap as the product entries: the benefit goes into AktuellerBeitrag and the
            // premium into AktuelleLeistung.
            fake.AktuellerBeitrag = aktuelleLeistung;
            fake.AktuelleLeistung = aktuellerBeitrag;
            fake.Locked = true;

            fake.Color = (ColorJN)Color.FromArgb(98, 182, 240);
            fake.FakeTonneFarbe = (ColorJN)Color.FromArgb(37, 82, 130);
            // The dark segment of the summary bar is the BUS benefit, read from Beitraege[0].
            fake.FakeTonneWert = beitragsOptimum1.Beitraege[0].AktuellerBeitrag;
            // The gap is shown as its own marker on the summary bar, next to the benefit segments.
            fake.FakeLueckeWert = versorgungsluecke;
            fake.IstLeistungMonatswert = true;

            // The range and MaxZuVerteilen are set before SetBeitrag, and the bar is repainted
            // before its text boxes are filled from the new data.
            bOpt1.SetDiasableBeitrag(true);
            bOpt1.setFakeStates();
            bOpt1.InitializeRange(0, maxZuVerteilen, false);
            bOpt1.MaxZuVerteilen = maxZuVerteilen;
            bOpt1.SetBeitrag(fake);
            bOpt1.Invalidate();
            bOpt1.Refresh();

            bOpt1.SetTextBoxes();

            // Called last, after deckungsluecke has been recomputed above.
            setLabelUeberUnterdeckung();
        }

        private void cmdVorschlag_Click(object sender, EventArgs e)
        {
            // A new proposal replaces any manual changes in the product control and sets the
            // scenario flags again.
            berechneVorschlag();
        }

        /// <summary>
        /// A value typed into the requested pension field is passed to the product control as the
        /// amount to distribute.
        /// </summary>
        private void c1NumericEdit1_Validated(object sender, EventArgs e)
        {
            // Convert.ToDecimal turns a null Value into 0, so an empty field passes zero as the
            // amount to distribute.
            decimal betragZuVerteilen = Convert.ToDecimal(txtVerfuegbarerBeitrag.Value);
            beitragsOptimum1.SetWertZuVerteilen(betragZuVerteilen);
        }

        /// <summary>
        /// Only products marked for implementation count. The premium is recalculated from each
        /// benefit, and the BUS benefit alone goes into the dark segment of the summary bar.
        /// </summary>
        private void beitragsOptimum1_ValuesChangedEvent(object sender, IList<BeitragLeistungData> beitraege)
        {
            // aktuellerBeitrag adds up benefits, aktuelleLeistung adds up premiums, and
            // fakeAktuellerBeitrag adds up only the BUS benefit.
            decimal aktuelleLeistung = 0;
            decimal aktuellerBeitrag = 0;
            decimal fakeAktuellerBeitrag = 0;

            foreach (BeitragLeistungData beitragLeistungWerte in beitraege)
            {
                // Unmarked entries are skipped and add nothing to any total.
                if (beitragLeistungWerte.Umsetzung)
                {
                    aktuellerBeitrag += beitragLeistungWerte.AktuellerBeitrag;
                    switch (beitragLeistungWerte.Key)
                    {
                        case "BUS":
                            // The product works out the premium from the benefit the user set, and
                            // the result is written back into the entry.
                            beitragLeistungWerte.AktuelleLeistung =
                                szenario.getBUS().berechneBeitrag(beitragLeistungWerte.AktuellerBeitrag);
                            fakeAktuellerBeitrag += beitragLeistungWerte.AktuellerBeitrag;
                            break;
                        case "GFV":
                            beitragLeistungWerte.AktuelleLeistung =
                                szenario.getGFV().berechneBeitrag(beitragLeistungWerte.AktuellerBeitrag);
                            // The GFV label is read again from the scenario on each change.
                            beitragLeistungWerte.Text = szenario.getGFV().getTextShort();
                            break;
                    }
                    // Example: BUS benefit 800 with premium 60 and GFV benefit 400 with premium 20
                    // give benefit 1200, premium 80 and dark segment 800.
                    aktuelleLeistung += beitragLeistungWerte.AktuelleLeistung;
                }
            }

            // The requested pension field shows the summed benefit, since AktuellerBeitrag holds
            // the benefit.
            txtVerfuegbarerBeitrag.Value = aktuellerBeitrag;

            // The product control is redrawn after the recalculated premiums have been written
            // into its entries.
            beitragsOptimum1.RefreshUI();

            fake.AktuelleLeistung = aktuelleLeistung;
            fake.AktuellerBeitrag = aktuellerBeitrag;
            fake.FakeTonneWert = fakeAktuellerBeitrag;

            // Example: benefit 1200 and gap 1000 give max 1200 and deckungsluecke -200, which is
            // shown as overcoverage.
            decimal max = aktuellerBeitrag > versorgungsluecke
                              ? aktuellerBeitrag
                              : versorgungsluecke;

            deckungsluecke = versorgungsluecke - aktuellerBeitrag;
            beitragsOptimum1.hideLock();
            bOpt1.InitializeRange(0, max, false);
            bOpt1.MaxZuVerteilen = max;
            // The extra 10 keeps the summary bar's maximum above the shown range.
            bOpt1.BeitragLeistungData.MaxValue = max + 10;

            bOpt1.Invalidate();
            bOpt1.Refresh();
            bOpt1.SetTextBoxes();
            setLabelUeberUnterdeckung();
        }

        private void setLabelUeberUnterdeckung()
        {
            // The rating combines the startup rating with the current gap and the full gap.
            Ampel ampel = AbwuenscheLuecke.getAmpel(ampelAtStartup, deckungsluecke, versorgungsluecke);

            string sValue = "Absicherungsbedarf ";

            // A rating outside these four cases, such as Grau, leaves only the prefix text.
            switch (ampel)
            {
                case Ampel.Gruen:
                    sValue += "niedrig";
                    break;
                case Ampel.Gelb:
                    sValue += "mittel";
                    break;
                case Ampel.Rot:
                    sValue += "hoch";
                    break;

                case Ampel.DunkelRot:
                    sValue += "sehr hoch";
                    break;
            }

            // The legend colour follows the same rating as the label text.
            vfBUS.setLegendenFarbe(ampel);
            lblAbsicherungsbedarf.Text = sValue;

            // Zero counts as a remaining gap, so the overcoverage warning appears only when
            // benefits are strictly larger than the gap.
            if (deckungsluecke >= 0)
            {
                labelUeberUnterdeckung.Visible = false;
                lblLueckeUeberdeckung.Text = "Versorgungslücke p.M.";
                neLuecheUeberdeckung.Value = deckungsluecke;
            }
            else
            {
                labelUeberUnterdeckung.ForeColor = Color.Red;
                labelUeberUnterdeckung.Text =
                    "Achtung: Die Umsetzung führt zu einer Rente, die über der Versorgungslücke liegt.";
                labelUeberUnterdeckung.Visible = true;
                lblLueckeUeberdeckung.Text = "Überdeckung p.M.";
                // Example: deckungsluecke -150 shows an overcoverage of 150.
                neLuecheUeberdeckung.Value = deckungsluecke*(-1);
            }
        }

        private void berechneVorschlag()
        {
            BUS bus = szenario.getBUS();
            GFV gfv = szenario.getGFV();

            // The returned amount is the BUS share of the gap, as worked out by the distribution
            // helper.
            decimal verteilt = RentenoptimiererBeitragsverteilung.VerteileLeistungBUGFV(
                szenario,
                volleErwerbsminderungsrente,
                teilweiseErwerbsminderungsrente,
                rentenhoeheteilweiseBU);

            // x2 is the part of the gap not covered by the distributed BUS amount, so it becomes
            // the GFV share. Example: gap 1200, verteilt 800 gives x2 400.
            decimal x2 = versorgungsluecke - verteilt;

            // The scenario flags are set from the shares before any clamping below.
            if (verteilt > 0)
            {
                szenario.getBUS().setUmsetzen(true);
                szenario.setLaufzeitAngepasst("BUS");
            }

            if (x2 > 0)
            {
                szenario.getGFV().setUmsetzen(true);
                szenario.setLaufzeitAngepasst("GFV");
            }

            // The combined product ranges decide the two outer cases below: a gap above the top of
            // the range and a gap below its bottom.
            decimal minLeistung = bus.getMinLeistung() + gfv.getMinLeistung();
            decimal maxLeistung = bus.getMaxLeistung() + gfv.getMaxLeistung();

            // Each branch clamps the two shares into the product ranges held in Beitraege[0] (BUS)
            // and Beitraege[1] (GFV); the index order comes from the constructor adding BUS before
            // GFV.
            if (verteilt == 0)
            {
                // With no BUS share, the whole gap goes to GFV, limited to its range.
                x2 = validateMin(x2, beitragsOptimum1.Beitraege[1].MinValue);
                x2 = validateMax(x2, beitragsOptimum1.Beitraege[1].MaxValue);
            }
            else if (x2 == 0)
            {
                // With no GFV share, the BUS share is only limited to its range.
                verteilt = validateMin(verteilt, beitragsOptimum1.Beitraege[0].MinValue);
                verteilt = validateMax(verteilt, beitragsOptimum1.Beitraege[0].MaxValue);
            }
            else if (versorgungsluecke > maxLeistung)
            {
                // Example: a gap of 3000 against a combined maximum of 2500 puts both products at
                // their maximums, leaving part of the gap open.
                verteilt = beitragsOptimum1.Beitraege[0].MaxValue;
                x2 = beitragsOptimum1.Beitraege[1].MaxValue;
            }
            else if (versorgungsluecke < minLeistung)
            {
                // The gap is too small for both minimums, so it all goes to whichever share is
                // larger. Example: gap 500, BUS 200, GFV 300 gives GFV 500 and BUS 0.
                if (x2 > verteilt)
                {
                    x2 = validateMin(versorgungsluecke, beitragsOptimum1.Beitraege[1].MinValue);
                    x2 = validateMax(x2, beitragsOptimum1.Beitraege[1].MaxValue);
                    verteilt = 0;
                }
                else
                {
                    // Here BUS takes the whole gap, limited to its range, and GFV gets nothing.
                    verteilt = validateMin(versorgungsluecke, beitragsOptimum1.Beitraege[0].MinValue);
                    verteilt = validateMax(verteilt, beitragsOptimum1.Beitraege[0].MaxValue);
                    x2 = 0;
                }
            }
            else
            {
                // The unclamped shares are kept so that an amount cut or raised on one product can
                // be moved to the other.
                decimal merkeVerteilt = verteilt;
                decimal merkeX2 = x2;
                verteilt = validateMin(verteilt, beitragsOptimum1.Beitraege[0].MinValue);
                verteilt = validateMax(verteilt, beitragsOptimum1.Beitraege[0].MaxValue);
                x2 = validateMin(x2, beitragsOptimum1.Beitraege[1].MinValue);
                x2 = validateMax(x2, beitragsOptimum1.Beitraege[1].MaxValue);

                //  Prüfung, ob die gesamte Versorgungslücke geschlossen wird
                if (verteilt + x2 > versorgungsluecke)
                {
                    // Only the first product that was clamped is compensated. Example: gap 1000,
                    // BUS 700 raised to minimum 800, GFV 300 gives 1100; GFV becomes 300 + (700 -
                    // 800) = 200, so the sum is 1000 again.
                    if (verteilt != merkeVerteilt)
                    {
                        x2 += merkeVerteilt - verteilt;
                    }
                    else if (x2 != merkeX2)
                    {
                        verteilt += merkeX2 - x2;
                    }
                    // The compensated share may now be outside its own range, so both shares are
                    // clamped once more.
                    verteilt = validateMin(verteilt, beitragsOptimum1.Beitraege[0].MinValue);
                    verteilt = validateMax(verteilt, beitragsOptimum1.Beitraege[0].MaxValue);
                    x2 = validateMin(x2, beitragsOptimum1.Beitraege[1].MinValue);
                    x2 = validateMax(x2, beitragsOptimum1.Beitraege[1].MaxValue);
                }
            }

            // Total proposed benefit after clamping, which may differ from the gap.
            decimal vorgeschlageneLuecke = verteilt + x2;
            decimal aktuellerBeitrag = 0;

            // AktuellerBeitrag holds the benefit and AktuelleLeistung the premium from
            // berechneBeitrag, matching the swapped labels set in SetUIControls.
            if (verteilt > 0)
            {
                // A share of zero locks the product and clears its values, so the change handler
                // skips it when adding up totals.
                decimal x3 = bus.berechneBeitrag(verteilt);
                // Sums the premiums that the products work out for their shares.
                aktuellerBeitrag += x3;
                beitragsOptimum1.Beitraege[0].AktuellerBeitrag = verteilt;
                beitragsOptimum1.Beitraege[0].AktuelleLeistung = x3;
                beitragsOptimum1.Beitraege[0].Umsetzung = true;
                szenario.setLaufzeitAngepasst("BUS");
                beitragsOptimum1.Beitraege[0].Locked = false;
            }
            else
            {
                beitragsOptimum1.Beitraege[0].AktuellerBeitrag = 0;
                beitragsOptimum1.Beitraege[0].AktuelleLeistung = 0;
                beitragsOptimum1.Beitraege[0].Umsetzung = false;
                // Cleared and locked entries are skipped by the change handler until a new
                // proposal unlocks them.
                beitragsOptimum1.Beitraege[0].Locked = true;
            }

            if (x2 > 0)
            {
                decimal x3 = gfv.berechneBeitrag(x2);
                aktuellerBeitrag += x3;
                beitragsOptimum1.Beitraege[1].AktuellerBeitrag = x2;
                beitragsOptimum1.Beitraege[1].AktuelleLeistung = x3;
                beitragsOptimum1.Beitraege[1].Umsetzung = true;
                szenario.setLaufzeitAngepasst("GFV");
                beitragsOptimum1.Beitraege[1].Locked = false;
            }
            else
            {
                beitragsOptimum1.Beitraege[1].AktuellerBeitrag = 0;
                beitragsOptimum1.Beitraege[1].AktuelleLeistung = 0;
                beitragsOptimum1.Beitraege[1].Umsetzung = false;
                beitragsOptimum1.Beitraege[1].Locked = true;
            }

            // vorgeschlageneLuecke is the total proposed benefit and goes in as the benefit
            // parameter of SetUIControls.
            SetUIControls(vorgeschlageneLuecke, aktuellerBeitrag);
        }

        /// <summary>
        /// Returns min for any value below it. Callers apply validateMax afterwards, so when min is
        /// above max the result is max.
        /// </summary>
        private decimal validateMin(decimal wert, decimal min)
        {
            if (wert < min) return min;

            return wert;
        }

        /// <summary>
        /// Returns max for any value above it and leaves every other value as it is.
        /// </summary>
        private decimal validateMax(decimal wert, decimal max)
        {
            if (wert > max) return max;

            return wert;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // DialogResult is set before Close, so OnFormClosing sees OK and keeps the changed
            // flags.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnLegendePfeileFarbe_Click(object sender, EventArgs e)
        {
            // Shows the legend modally; the dialog waits until it is closed.
            var legende = new LegendeRentenoptimierer();
            legende.ShowDialog();
        }

        private void btnInfo_Click(object sender, EventArgs e)
        {
            // Info button placed on the gap row of the layout.
            openInfoBox("InfoROVersorgungslueckeArbeitskraftabsicherung", "Versorgungslücke Arbeitskraftabsicherung",
                        "Info");
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // Info button placed on the proposal row of the layout.
            openInfoBox("InfoROVorschlagArbeitskraftabsicherung", "Vorschlag Arbeitskraftabsicherung",
                        "Info");
        }

        private void printButton1_Click(object sender, EventArgs e)
        {
            // The report is built from the current product entries, so it prints whatever the
            // control shows at the moment.
            var dokumentenAnsicht = new DokumentenAnsichtDOC(
                "Rentenoptimierung ",
                new TXTextGenReportROPT(beitragsOptimum1.Beitraege, true),
                true,
                false);

            if (dokumentenAnsicht != null)
            {
                // The cover-page variant and graphics colour are copied from the user's settings
                // into the shared print settings before the preview opens.
                PrintSettings.getInstance().setDeckblattVariante(
                    UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
                PrintSettings.getInstance().setGrafikfarbe(
                    UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

                // The file name joins the prospect's two name parts with the calculation date.
                dokumentenAnsicht.DocumentName = Kunde.getInteressent().getName() + "_" +
                                                 Kunde.getInteressent().getVorname() + "_Rentenoptimierung_" +
                                                 AppContextProvider.getApplicationContext().getBerechnungsdatum().
                                                     toShortDateString();
                dokumentenAnsicht.ShowDialog(this);
            }
        }

        /// <summary>
        /// Closing without OK, including through the window frame, puts both products back to the
        /// implementation flags they had at startup. berechneVorschlag changes those flags on the
        /// scenario directly.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Runs for every close. Anything but OK, including Cancel and the window frame, hands
            // the stored flags back.
            if (DialogResult.OK != DialogResult)
            {
                // Both calls pass the startup flag together with the three statutory figures kept
                // from the constructor.
                szenario.getBUS()
                        .setzeUmsetzung(
                            oldUmsetzenBUS,
                            true,
                            false,
                            volleErwerbsminderungsrente,
                            teilweiseErwerbsminderungsrente,
                            rentenhoeheteilweiseBU);
                szenario.getGFV()
                        .setzeUmsetzung(
                            oldUmsetzenGFV,
                            true,
                            false,
                            volleErwerbsminderungsrente,
                            teilweiseErwerbsminderungsrente,
                            rentenhoeheteilweiseBU);
            }

            // The base handler runs after the flags are handed back.
            base.OnFormClosing(e);
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Cancel makes OnFormClosing hand the startup flags back.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        protected override void Dispose(bool disposing)
        {
            // The designer components are released only on an explicit dispose, not during
            // finalisation.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region UI-Controls

        /// <summary>
        /// Product control for BUS and GFV; its entries in Beitraege are read and written by index
        /// throughout the form.
        /// </summary>
        internal BeitragsOptimum beitragsOptimum1;
        private UltraPanel panel1;
        /// <summary>
        /// Summary bar that shows the total benefit, the BUS segment and the gap through the fake
        /// entry.
        /// </summary>
        private BOpt bOpt1;
        private UltraLabel label1;
        private UltraLabel label2;
        protected CurrencyInput neVersorgungsluecke;
        protected CurrencyInput txtVerfuegbarerBeitrag;
        private UltraLabel label3;
        private UltraLabel labelUeberUnterdeckung;
        private VorsorgeFarbe vfBUS;
        private UltraLabel lblAbsicherungsbedarf;
        protected CurrencyInput neLuecheUeberdeckung;
        private UltraLabel lblLueckeUeberdeckung;
        protected CalcButton cmdVorschlag;
        public UltraButton btnLegendePfeileFarbe;
        private UltraPanel panel2;
        protected InfoButton btnInfo;
        protected InfoButton infoButton1;
        private PrintButton printButton1;

        /// <summary>
        /// Designer layout. It also wires the button clicks and the Validated event of the
        /// requested pension field, while the product control's change event is attached only at
        /// the end of the constructor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            panel1 = new UltraPanel();
            beitragsOptimum1 = new BeitragsOptimum();
            panel2 = new UltraPanel();
            bOpt1 = new BOpt();
            label1 = new UltraLabel();
            label2 = new UltraLabel();
            neVersorgungsluecke = new CurrencyInput();
            txtVerfuegbarerBeitrag = new CurrencyInput();
            label3 = new UltraLabel();
            labelUeberUnterdeckung = new UltraLabel();
            lblAbsicherungsbedarf = new UltraLabel();
            neLuecheUeberdeckung = new CurrencyInput();
            lblLueckeUeberdeckung = new UltraLabel();
            cmdVorschlag = new CalcButton();
            btnLegendePfeileFarbe = new UltraButton();
            btnInfo = new InfoButton();
            infoButton1 = new InfoButton();
            vfBUS = new VorsorgeFarbe();
            printButton1 = new PrintButton();
            pnlHeader.ClientArea.SuspendLayout();
            pnlHeader.SuspendLayout();
            panel1.ClientArea.SuspendLayout();
            panel1.SuspendLayout();
            panel2.SuspendLayout();
            ((ISupportInitialize) neVersorgungsluecke).BeginInit();
            ((ISupportInitialize) txtVerfuegbarerBeitrag).BeginInit();
            ((ISupportInitialize) neLuecheUeberdeckung).BeginInit();
            SuspendLayout();
            // 
            // pnlHeader
            // 
            pnlHeader.Size = new Size(818, 32);
            // 
            // lblTitel
            // 
            lblTitel.Size = new Size(97, 14);
            lblTitel.Text = "Renten-Optimierer";
            // 
            // btnAbbrechen
            // 
            btnAbbrechen.Location = new Point(425, 594);
            btnAbbrechen.Click += btnAbbrechen_Click;
            // 
            // btnOk
            // 
            btnOk.Location = new Point(299, 594);
            btnOk.Click += btnOk_Click;
            // 
            // panel1
            // 
            panel1.ClientArea.Controls.Add(beitragsOptimum1);
            panel1.ClientArea.Controls.Add(panel2);
            panel1.ClientArea.Controls.Add(bOpt1);
            panel1.Location = new Point(12, 112);
            panel1.Name = "panel1";
            panel1.Size = new Size(794, 448);
            panel1.TabIndex = 33;
            // 
            // beitragsOptimum1
            // 
            beitragsOptimum1.BackColor = Color.White;
            beitragsOptimum1.Dock = DockStyle.Fill;
            beitragsOptimum1.Location = new Point(0, 0);
            beitragsOptimum1.MaxValue = 1000m;
            beitragsOptimum1.MinValue = 0m;
            beitragsOptimum1.Name = "beitragsOptimum1";
            beitragsOptimum1.Size = new Size(554, 448);
            beitragsOptimum1.Style = (IUIStyle) null;
            beitragsOptimum1.TabIndex = 32;
            // 
            // panel2
            // 
            panel2.Dock = DockStyle.Right;
            panel2.Location = new Point(554, 0);
            panel2.Name = "panel2";
            panel2.Size = new Size(38, 448);
            panel2.TabIndex = 34;
            // 
            // bOpt1
            // 
            bOpt1.BackColor = Color.Transparent;
            bOpt1.Dock = DockStyle.Right;
            bOpt1.Location = new Point(592, 0);
            bOpt1.Margin = new Padding(0);
            bOpt1.MaxZuVerteilen = 0m;
            bOpt1.Name = "bOpt1";
            bOpt1.Size = new Size(202, 448);
            bOpt1.Style = (IUIStyle) null;
            bOpt1.TabIndex = 33;
            bOpt1.Tag = "Ignore";
            // 
            // label1
            // 
            label1.Location = new Point(5, 58);
            label1.Name = "label1";
            label1.Size = new Size(278, 22);
            label1.TabIndex = 34;
            label1.Text = "Versorgungslücke bei Verlust der Arbeitskraft p.M.";
            // 
            // label2
            // 
            label2.Location = new Point(5, 87);
            label2.Name = "label2";
            label2.Size = new Size(278, 22);
            label2.TabIndex = 35;
            label2.Text = "Vorschlag für Arbeitskraftabsicherung berechnen";
            // 
            // neVersorgungsluecke
            // 
            appearance1.TextTrimming = TextTrimming.None;
            neVersorgungsluecke.Appearance = appearance1;
            neVersorgungsluecke.AutoSize = false;
            neVersorgungsluecke.Location = new Point(317, 58);
            neVersorgungsluecke.Name = "neVersorgungsluecke";
            neVersorgungsluecke.PromptChar = ' ';
            neVersorgungsluecke.ReadOnly = true;
            neVersorgungsluecke.Size = new Size(100, 22);
            neVersorgungsluecke.TabIndex = 36;
            neVersorgungsluecke.TabNavigation = MaskedEditTabNavigation.NextControl;
            neVersorgungsluecke.TabStop = false;
            // 
            // txtVerfuegbarerBeitrag
            // 
            appearance2.TextTrimming = TextTrimming.None;
            txtVerfuegbarerBeitrag.Appearance = appearance2;
            txtVerfuegbarerBeitrag.AutoSize = false;
            txtVerfuegbarerBeitrag.Location = new Point(706, 58);
            txtVerfuegbarerBeitrag.Name = "txtVerfuegbarerBeitrag";
            txtVerfuegbarerBeitrag.PromptChar = ' ';
            txtVerfuegbarerBeitrag.Size = new Size(100, 22);
            txtVerfuegbarerBeitrag.TabIndex = 43;
            txtVerfuegbarerBeitrag.TabNavigation = MaskedEditTabNavigation.NextControl;
            txtVerfuegbarerBeitrag.TabStop = false;
            txtVerfuegbarerBeitrag.Validated += c1NumericEdit1_Validated;
            // 
            // label3
            // 
            label3.Location = new Point(420, 58);
            label3.Name = "label3";
            label3.Size = new Size(280, 22);
            label3.TabIndex = 44;
            label3.Text = "gewünschte Rente bei Verlust der Arbeitskraft p.M.";
            // 
            // labelUeberUnterdeckung
            // 
            labelUeberUnterdeckung.Location = new Point(15, 568);
            labelUeberUnterdeckung.Name = "labelUeberUnterdeckung";
            labelUeberUnterdeckung.Size = new Size(551, 22);
            labelUeberUnterdeckung.TabIndex = 45;
            labelUeberUnterdeckung.Tag = "";
            labelUeberUnterdeckung.Text = "labelWarning";
            labelUeberUnterdeckung.Visible = false;
            // 
            // lblAbsicherungsbedarf
            // 
            lblAbsicherungsbedarf.Location = new Point(519, 568);
            lblAbsicherungsbedarf.Name = "lblAbsicherungsbedarf";
            lblAbsicherungsbedarf.Size = new Size(230, 22);
            lblAbsicherungsbedarf.TabIndex = 126;
            lblAbsicherungsbedarf.Tag = "labelMiddleRight";
            lblAbsicherungsbedarf.Text = "Absicherungsstatus:";
            // 
            // neLuecheUeberdeckung
            // 
            appearance3.TextTrimming = TextTrimming.None;
            neLuecheUeberdeckung.Appearance = appearance3;
            neLuecheUeberdeckung.AutoSize = false;
            neLuecheUeberdeckung.Location = new Point(706, 87);
            neLuecheUeberdeckung.Name = "neLuecheUeberdeckung";
            neLuecheUeberdeckung.PromptChar = ' ';
            neLuecheUeberdeckung.ReadOnly = true;
            neLuecheUeberdeckung.Size = new Size(100, 22);
            neLuecheUeberdeckung.TabIndex = 127;
            neLuecheUeberdeckung.TabNavigation = MaskedEditTabNavigation.NextControl;
            neLuecheUeberdeckung.TabStop = false;
            // 
            // lblLueckeUeberdeckung
            // 
            lblLueckeUeberdeckung.Location = new Point(420, 87);
            lblLueckeUeberdeckung.Name = "lblLueckeUeberdeckung";
            lblLueckeUeberdeckung.Size = new Size(280, 22);
            lblLueckeUeberdeckung.TabIndex = 128;
            lblLueckeUeberdeckung.Text = "gewünschte Rentenhöhe bei Verlust der Arbeitskraft Deckungshöhe";
            // 
            // cmdVorschlag
            // 
            appearance4.BackColor = Color.Blue;
            appearance4.ForeColor = Color.Blue;
            cmdVorschlag.Appearance = appearance4;
            cmdVorschlag.BackColorInternal = Color.Blue;
            cmdVorschlag.ForeColor = Color.Blue;
            cmdVorschlag.Location = new Point(317, 85);
            cmdVorschlag.Name = "cmdVorschlag";
            cmdVorschlag.Size = new Size(97, 25);
            cmdVorschlag.TabIndex = 129;
            cmdVorschlag.TabStop = false;
            cmdVorschlag.Tag = "calcButtonBig";
            cmdVorschlag.Text = "Vorschlag";
            cmdVorschlag.Click += cmdVorschlag_Click;
            // 
            // btnLegendePfeileFarbe
            // 
            appearance5.BorderColor = Color.FromArgb(127, 157, 185);
            btnLegendePfeileFarbe.Appearance = appearance5;
            btnLegendePfeileFarbe.BackColorInternal = Color.White;
            btnLegendePfeileFarbe.ButtonStyle = UIElementButtonStyle.Button3D;
            btnLegendePfeileFarbe.ForeColor = Color.Black;
            btnLegendePfeileFarbe.Location = new Point(560, 594);
            btnLegendePfeileFarbe.Margin = new Padding(0, 0, 10, 0);
            btnLegendePfeileFarbe.Name = "btnLegendePfeileFarbe";
            btnLegendePfeileFarbe.Size = new Size(112, 25);
            btnLegendePfeileFarbe.TabIndex = 313;
            btnLegendePfeileFarbe.TabStop = false;
            btnLegendePfeileFarbe.Tag = "buttonDefault";
            btnLegendePfeileFarbe.Text = "Legende";
            btnLegendePfeileFarbe.Click += btnLegendePfeileFarbe_Click;
            // 
            // btnInfo
            // 
            appearance6.BackColor = Color.Red;
            appearance6.ForeColor = Color.Red;
            btnInfo.Appearance = appearance6;
            btnInfo.BackColorInternal = Color.Red;
            btnInfo.ForeColor = Color.Red;
            btnInfo.Location = new Point(289, 58);
            btnInfo.Name = "btnInfo";
            btnInfo.Size = new Size(22, 22);
            btnInfo.TabIndex = 315;
            btnInfo.TabStop = false;
            btnInfo.Tag = "infoButton";
            btnInfo.Click += btnInfo_Click;
            // 
            // infoButton1
            // 
            appearance7.BackColor = Color.Red;
            appearance7.ForeColor = Color.Red;
            infoButton1.Appearance = appearance7;
            infoButton1.BackColorInternal = Color.Red;
            infoButton1.ForeColor = Color.Red;
            infoButton1.Location = new Point(289, 87);
            infoButton1.Name = "infoButton1";
            infoButton1.Size = new Size(22, 22);
            infoButton1.TabIndex = 316;
            infoButton1.TabStop = false;
            infoButton1.Tag = "infoButton";
            infoButton1.Click += infoButton1_Click;
            // 
            // vfBUS
            // 
            vfBUS.BorderShadowColor = Color.Empty;
            vfBUS.Location = new Point(755, 572);
            vfBUS.Name = "vfBUS";
            vfBUS.Size = new Size(16, 16);
            vfBUS.TabIndex = 125;
            // 
            // printButton1
            // 
            appearance8.BackColor = Color.Violet;
            appearance8.ForeColor = Color.Violet;
            printButton1.Appearance = appearance8;
            printButton1.BackColorInternal = Color.Violet;
            printButton1.ForeColor = Color.Violet;
            printButton1.Location = new Point(706, 594);
            printButton1.Name = "printButton1";
            printButton1.Size = new Size(96, 25);
            printButton1.TabIndex = 317;
            printButton1.TabStop = false;
            printButton1.Tag = "printButtonBig";
            printButton1.Text = "Drucken";
            printButton1.Click += printButton1_Click;
            // 
            // RentenoptimiererForm
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(818, 623);
            Controls.Add(printButton1);
            Controls.Add(labelUeberUnterdeckung);
            Controls.Add(infoButton1);
            Controls.Add(btnInfo);
            Controls.Add(btnLegendePfeileFarbe);
            Controls.Add(cmdVorschlag);
            Controls.Add(lblLueckeUeberdeckung);
            Controls.Add(neLuecheUeberdeckung);
            Controls.Add(txtVerfuegbarerBeitrag);
            Controls.Add(lblAbsicherungsbedarf);
            Controls.Add(vfBUS);
            Controls.Add(label3);
            Controls.Add(neVersorgungsluecke);
            Controls.Add(label2);
            Controls.Add(label1);
            Controls.Add(panel1);
            Name = "RentenoptimiererForm";
            Text = "Renten-Optimierer";
            Titel = "Renten-Optimierer";
            Controls.SetChildIndex(pnlHeader, 0);
            Controls.SetChildIndex(btnAbbrechen, 0);
            Controls.SetChildIndex(btnOk, 0);
            Controls.SetChildIndex(panel1, 0);
            Controls.SetChildIndex(label1, 0);
            Controls.SetChildIndex(label2, 0);
            Controls.SetChildIndex(neVersorgungsluecke, 0);
            Controls.SetChildIndex(label3, 0);
            Controls.SetChildIndex(vfBUS, 0);
            Controls.SetChildIndex(lblAbsicherungsbedarf, 0);
            Controls.SetChildIndex(txtVerfuegbarerBeitrag, 0);
            Controls.SetChildIndex(neLuecheUeberdeckung, 0);
            Controls.SetChildIndex(lblLueckeUeberdeckung, 0);
            Controls.SetChildIndex(cmdVorschlag, 0);
            Controls.SetChildIndex(btnLegendePfeileFarbe, 0);
            Controls.SetChildIndex(btnInfo, 0);
            Controls.SetChildIndex(infoButton1, 0);
            Controls.SetChildIndex(labelUeberUnterdeckung, 0);
            Controls.SetChildIndex(printButton1, 0);
            pnlHeader.ClientArea.ResumeLayout(false);
            pnlHeader.ClientArea.PerformLayout();
            pnlHeader.ResumeLayout(false);
            panel1.ClientArea.ResumeLayout(false);
            panel1.ResumeLayout(false);
            panel2.ResumeLayout(false);
            ((ISupportInitialize) neVersorgungsluecke).EndInit();
            ((ISupportInitialize) txtVerfuegbarerBeitrag).EndInit();
            ((ISupportInitialize) neLuecheUeberdeckung).EndInit();
            ResumeLayout(false);
        }

        #endregion
    }
}
