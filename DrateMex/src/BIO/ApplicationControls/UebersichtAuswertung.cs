/*
 * Fills the result screen, which shows, for each biometric risk, the needed amount, the existing
 * cover, the newly implemented cover and the gap left after implementation, and also refreshes the
 * pyramid tab. DataUpdated drives everything: fillGUI loads the customer's scenario, computes
 * three statutory pension figures into fields, updates the pyramid and then fills one row per
 * risk. The scenario and the three pension fields are shared state that the row setters and the
 * detail dialog read, so fillGUI has to run before them. Each row takes its traffic-light colour
 * by a fixed index into the after-implementation suitability list. A grey light hides that row's
 * amount panel.
 */
using System;
using System.Windows.Forms;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using DrateMex.BIO.ApplicationFrames;
using DrateMex.BIO.CustomControls.AbsicherungslueckeControls;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;

namespace DrateMex.BIO.ApplicationControls
{
    public partial class UebersichtAuswertung : UIBasis
    {
        /// <summary>
        /// InitializeComponent has to run first, because setVisualStyle and the two image
        /// assignments below use pbGrau and btnLegende, which it creates; in any other order those
        /// fields are still null.
        /// </summary>
        public UebersichtAuswertung()
        {
            InitializeComponent();
            setVisualStyle();
            pbGrau.Appearance.Image = ResourceHelper.getResourceImage("KastenGrau.png");
            btnLegende.Appearance.Image = ResourceHelper.getResourceImage("Buch.png");
        }

        /// <summary>
        /// The fill comes before checkValidation, so validation sees the values of this update and
        /// not those of the previous one.
        /// </summary>
        public override void DataUpdated()
        {
            fillGUI();
            checkValidation();
        }

        private void fillGUI()
        {
            // Stored in a field because every row setter reads it; the cast throws
            // InvalidCastException if the customer's scenario is not a BIOSzenario.
            szenario = (BIOSzenario)base.Kunde.getSzenario();
            // The three statutory pension figures are computed on every fill, from the customer's
            // current data, so changed income or pension data shows up at once.
            IInputGRV inputGRV = new InputGRV(base.Kunde, VIPA.VI);
            IOutputGRV outputGRV = new GRVService(inputGRV).getOutputGRV();
            volleErwerbsminderungsrente = outputGRV.getVolleErwerbsminderungsrente();
            teilweiseErwerbsminderungsrente = outputGRV.getTeilweiseErwerbsminderungsrente();
            rentenhoeheteilweiseBU = outputGRV.getRentenhoeheteilweiseBU();
            // The pyramid gets only the scenario, not the pension figures, so its colours come
            // from the scenario alone.
            Absicherungspyramide.setPyramideAbsicherungsLueckeNachUmsetzung(bioPyramide1, szenario);
            // Must follow the three assignments above, since most row setters pass those fields on
            // to the scenario's calculations.
            setUebersicht();
        }

        private void setUebersicht()
        {
            var eignung = szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung();
            // The button stays enabled while at least one of the three rows in the
            // loss-of-working-capacity group is not grey: index 3 (BUS), 2 (GFV) or 7 (EU). For
            // example, grey, grey and yellow enables it, and all three grey disables it.
            detailArbeitskraft.Enabled = eignung.get(3) != Ampel.Grau
                                         || eignung.get(2) != Ampel.Grau
                                         || eignung.get(7) != Ampel.Grau;
            // The setters share no state with each other, reading only szenario and the pension
            // fields, so their order does not change the result.
            setSKV();
            setUnfall();
            setBUS();
            setGFV();
            setEU();
            setPFI();
            setKTG();
            setRLS();
        }

        private void setSKV()
        {
            neGewuenschteVersicherungssumme_SKV.Value = szenario.getSKV().getGewuenschteVersicherungssumme();
            // The existing cover and the gap include all three statutory pension figures, as in
            // the BUS, GFV and RLS rows.
            neBestehendeAbsicherunggesamt_SKV.Value = szenario.getSKV().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            neUmgesetzteVersicherungssumme_SKV.Value = szenario.getSKV().getUmgesetzteVersicherungssummeGesamt();
            neAbsicherungslueckeNachUmsetzung_SKV.Value = szenario.getSKV().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            // Index 0 of the suitability list belongs to this row, and the same entry decides
            // visibility below.
            vfSKV.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(0));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(0) == Ampel.Grau)
            {
                // A grey light hides only the amounts; the title and colour dot stay visible.
                // Any other colour shows them again, so a later update brings them back.
                pnlsub_SKV.Visible = false;
            }
            else
            {
                pnlsub_SKV.Visible = true;
            }
        }

        private void setUnfall()
        {
            // Unlike SKV, the accident row passes no pension figures, and its implemented sum
            // comes from the separate getUmsetzungUnfall object.
            neGewuenschteVersicherungssumme_Unfall.Value = szenario.getUnfall().getGewuenschteVersicherungssummeCl();
            neBestehendeAbsicherunggesamt_Unfall.Value = szenario.getUnfall().getBestehendeAbsicherungCl();
            neUmgesetzteVersicherungssumme_Unfall.Value = szenario.getUmsetzungUnfall().getUmgesetzteVersicherungssumme();
            neAbsicherungslueckeNachUmsetzung_Unfall.Value = szenario.getUnfall().getAbsicherungslueckeNachUmsetzungCL();
            // Index 1 belongs to the accident row.
            vfUnfall.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(1));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(1) == Ampel.Grau)
            {
                pnlsub_Unfall.Visible = false;
            }
            else
            {
                pnlsub_Unfall.Visible = true;
            }
        }

        private void setBUS()
        {
            neGewuenschteVersicherungssumme_BUS.Value = szenario.getBUS().getGewuenschteVersicherungssumme();
            neBestehendeAbsicherunggesamt_BUS.Value = szenario.getBUS().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            neUmgesetzteVersicherungssumme_BUS.Value = szenario.getBUS().getUmgesetzteVersicherungssummeGesamt();
            neAbsicherungslueckeNachUmsetzung_BUS.Value = szenario.getBUS().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            // Index 3 is the same entry that counts toward enabling detailArbeitskraft.
            vfBUS.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(3));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(3) == Ampel.Grau)
            {
                pnlsub_BUS.Visible = false;
            }
            else
            {
                pnlsub_BUS.Visible = true;
            }
        }

        private void setGFV()
        {
            neGewuenschteVersicherungssumme_GFV.Value = szenario.getGFV().getGewuenschteVersicherungssumme();
            neBestehendeAbsicherunggesamt_GFV.Value = szenario.getGFV().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            neUmgesetzteVersicherungssumme_GFV.Value = szenario.getGFV().getUmgesetzteVersicherungssummeGesamt();
            neAbsicherungslueckeNachUmsetzung_GFV.Value = szenario.getGFV().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            // Index 2, also one of the three entries that enable the detail button.
            vfGFV.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(2));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(2) == Ampel.Grau)
            {
                pnlsub_GFV.Visible = false;
            }
            else
            {
                pnlsub_GFV.Visible = true;
            }
        }

        private void setEU()
        {
            neGewuenschteVersicherungssumme_EU.Value = szenario.getErwerbsunfaehigkeit().getGewuenschteVersicherungssumme();
            // EU receives only the full and partial reduced-earning pensions;
            // rentenhoeheteilweiseBU is not passed here.
            neBestehendeAbsicherunggesamt_EU.Value = szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente);
            neUmgesetzteVersicherungssumme_EU.Value = szenario.getErwerbsunfaehigkeit().getUmgesetzteVersicherungssummeGesamt();
            neAbsicherungslueckeNachUmsetzung_EU.Value = szenario.getErwerbsunfaehigkeit().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente);
            // Index 7 is the third entry that enables the detail button.
            vfEU.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(7));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(7) == Ampel.Grau)
            {
                pnlsub_EU.Visible = false;
            }
            else
            {
                pnlsub_EU.Visible = true;
            }
        }

        private void setPFI()
        {
            // For the care row, the first column shows total costs rather than a desired sum.
            neGewuenschteVersicherungssumme_PFI.Value = szenario.getPflegefall_I().getGesamtkosten();
            neBestehendeAbsicherunggesamt_PFI.Value = szenario.getPflegefall_I().getBestehendeAbsicherunggesamt();
            neUmgesetzteVersicherungssumme_PFI.Value = szenario.getUmsetzungPflegefallI().getUmgesetzteVersicherungssumme();
            neAbsicherungslueckeNachUmsetzung_PFI.Value = szenario.getPflegefall_I().getAbsicherungslueckeNachUmsetzung();
            // Colour comes from the separate care-level list, at index 0, and this setter has no
            // grey check, so it never changes pnlsub_PFI's visibility.
            vfPFI.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungPflegestufenNachUmsetzung().get(0));
        }

        private void setKTG()
        {
            // The first column for sick pay shows the known net wage.
            neGewuenschteVersicherungssumme_KTG.Value = szenario.getKrankentagegeld().getNettolohnBekannt();
            neBestehendeAbsicherunggesamt_KTG.Value = szenario.getKrankentagegeld().getBestehendeAbsicherunggesamt();
            neUmgesetzteVersicherungssumme_KTG.Value = szenario.getUmsetzungKrankentagegeld().getUmgesetzteVersicherungssumme();
            neAbsicherungslueckeNachUmsetzung_KTG.Value = szenario.getKrankentagegeld().getAbsicherungslueckeNachUmsetzung();
            // Index 5 belongs to the sick-pay row.
            vfKTG.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(5));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(5) == Ampel.Grau)
            {
                pnlsub_KTG.Visible = false;
            }
            else
            {
                pnlsub_KTG.Visible = true;
            }
        }

        private void setRLS()
        {
            neGewuenschteVersicherungssumme_RLS.Value = szenario.getRLS().getGewuenschteVersicherungssumme();
            neBestehendeAbsicherunggesamt_RLS.Value = szenario.getRLS().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            neUmgesetzteVersicherungssumme_RLS.Value = szenario.getRLS().getUmgesetzteVersicherungssummeGesamt();
            neAbsicherungslueckeNachUmsetzung_RLS.Value = szenario.getRLS().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            // Index 6 belongs to the death-benefit row.
            vfRLS.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(6));
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(6) == Ampel.Grau)
            {
                pnlsub_RLS.Visible = false;
            }
            else
            {
                pnlsub_RLS.Visible = true;
            }
        }

        private void detailArbeitskraft_Click(object sender, EventArgs e)
        {
            // The dialog receives the pension figures from the last fillGUI; before any
            // DataUpdated they are still decimal's default of 0. ShowDialog blocks until the
            // window is closed.
            new UebersichtArbeitskraftabsicherung(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU).ShowDialog();
        }

        private void btnLegende_Click(object sender, EventArgs e)
        {
            // Opens the legend modally, with a heading that matches label51's text without its
            // colon.
            new LegendeUmsetzung("Absicherungsbedarf nach Risikofragen, bestehender und neu umgesetzter Absicherung").ShowDialog();
        }
    }
}
