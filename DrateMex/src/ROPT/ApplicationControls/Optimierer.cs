/*
 * A user control for dividing a desired monthly amount (WunschRente, kept in the ROPTSzenario)
 * between the scenario's BUS and GFV products. The constructor builds one BeitragLeistungData per
 * product in beitragsOptimum1.Beitraege, then either computes a proposal with berechneVorschlag or
 * shows the stored values through SetUIControls. bOpt1 shows a summary bar fed by the shared fake
 * record. Edits in the chart raise ValuesChangedEvent; its handler recomputes each product's
 * result, keeps WunschRente in line with the chosen total and writes the chart state back into the
 * scenario through fillGUI. The GRV values computed once in the constructor are handed to every
 * setzeUmsetzung call.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.BIO;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Model.Szenariodaten;
using VALBEREL = EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.ROPT.Model.Szenariodaten;
using DrateMex.BIO.ApplicationFrames.BeitragsErfassung;
using DrateMex.BIO.CustomControls.Beitragsoptimierer;
using ZaldeNor.GRV.Input;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Drawing;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using UltraCurrencyEditor=Infragistics.Win.UltraWinEditors.UltraCurrencyEditor;
using Common_UI.Util;

namespace DrateMex.ROPT.ApplicationControls {
    public partial class Optimierer : UIBasis {
        /// <summary>
        /// Assigned once in the constructor; every handler reads and writes the BUS and GFV objects
        /// of this scenario, so it must be set before any event fires.
        /// </summary>
        private readonly EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario szenario;
        /// <summary>
        /// Summary record shown in bOpt1: SetUIControls fills it and passes it to bOpt1.SetBeitrag,
        /// and the change handler later updates its totals in place.
        /// </summary>
        private readonly EvnoTo.BIO.BeitragLeistungData fake = new BeitragLeistungData();
        /// <summary>
        /// These three GRV results are computed once at the end of the constructor and passed
        /// unchanged to setzeUmsetzung in fillGUI.
        /// </summary>
        private readonly decimal rentenhoeheteilweiseBU;
        /// <summary>
        /// Sum of AktuellerBeitrag over all chart entries, recomputed by SetUIControls; it is the
        /// input field's value and the upper range of both charts.
        /// </summary>
        private decimal betragZuverteilenGesamt;
        private readonly decimal teilweiseErwerbsminderungsrente;
        private readonly decimal volleErwerbsminderungsrente;
        /// <summary>
        /// Re-entrancy guard for fillGUI: while it is true, a nested call returns at once.
        /// </summary>
        private bool updating;

        public Optimierer() {
            InitializeComponent();
            registerKeyEventHandler(this);
            // Without an application context (for instance when a designer hosts the control),
            // construction stops here, leaving szenario, the GRV fields and the chart entries
            // unset.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) {
                return;
            }
            szenario = (BIOSzenario)Kunde.getSzenario();
            beitragsOptimum1.panel1.Width = 97;

            //Store default instance of VALBEREL stuff here
            ListJN<ILebensversicherungVALBEREL> products = new ListJN<ILebensversicherungVALBEREL>();
            // The order of adding fixes the chart indexes: BUS becomes Beitraege[0] and GFV
            // Beitraege[1], which berechneVorschlag and SetUIControls address by position.
            products.add(szenario.getBUS());
            products.add(szenario.getGFV());

            //Store current values in clevalues (for comparison)
            decimal aktBeitrag = 0;
            decimal aktLeistung = 0;
            int anzahlGewaehlter = 0;

            foreach (ILebensversicherungVALBEREL produkt in products) {
                var beitragsLeistungData = new BeitragLeistungData {
                    Text = produkt.getTextShort(),
                    Key = produkt.getKey(),
                    MaxValue = produkt.getMaxLeistung(),
                    MinValue = produkt.getMinLeistung(),
                    IstLeistungMonatswert = produkt.isProduktMitMonatlicherLeistung(),
                    Umsetzung = produkt.isUmsetzen()
                };
                // An entry with any other key gets no color and no calculation form.
                switch (beitragsLeistungData.Key) {
                    case "BUS":
                        beitragsLeistungData.Color = new ColorJN(37, 82, 130);
                        beitragsLeistungData.CalcButtonForm = typeof (Erfassung_BUS);
                        break;
                    case "GFV":
                        beitragsLeistungData.Color = new ColorJN(98, 182, 240);
                        beitragsLeistungData.CalcButtonForm = typeof (Erfassung_GFV);
                        break;
                }

                // Only products flagged for implementation add to the totals and count as
                // selected; the others enter the chart with zero values and locked.
                if (produkt.isUmsetzen()) {
                    beitragsLeistungData.AktuellerBeitrag = produkt.getLeistung();
                    beitragsLeistungData.AktuelleLeistung = produkt.getBeitrag();

                    aktLeistung += produkt.getLeistung();
                    aktBeitrag += produkt.getBeitrag();

                    anzahlGewaehlter++;
                } else {
                    beitragsLeistungData.AktuelleLeistung = 0;
                    beitragsLeistungData.AktuellerBeitrag = 0;
                    beitragsLeistungData.Locked = true;
                }

                beitragsOptimum1.Beitraege.Add(beitragsLeistungData);
            }

            // With no product selected, a proposal is computed from WunschRente; otherwise the
            // stored values are displayed as they are.
            if (anzahlGewaehlter == 0) {
                berechneVorschlag();
            } else {
                SetUIControls(aktLeistung, aktBeitrag);
            }

            // Attached only after the initial fill, so nothing raised while the entries are set up
            // reaches beitragsOptimum1_ValuesChangedEvent.
            beitragsOptimum1.ValuesChangedEvent += beitragsOptimum1_ValuesChangedEvent;

            //Check range of GUI values
            beitragsOptimum1.SetWertZuVerteilen(((ROPTSzenario)Kunde.getSzenario()).getWunschRente());

            //Generating EM Erwartungswert for Calcbutton
            IInputGRV inputgrv = new InputGRV(Kunde, VIPA.Zero);
            var grvservice = new GRVService(inputgrv);
            var output = grvservice.getOutputGRV();
            volleErwerbsminderungsrente = output.getVolleErwerbsminderungsrente();
            teilweiseErwerbsminderungsrente = output.getTeilweiseErwerbsminderungsrente();
            rentenhoeheteilweiseBU = output.getRentenhoeheteilweiseBU();

            setVisualStyle();
        }

        protected override void OnLoad(EventArgs e) {
            base.OnLoad(e);
            // Runs after the base load so the setting on bOpt1 applies once the control is loaded.
            bOpt1.SetDiasableBeitrag(true);
        }

        /// <summary>
        /// Writes the current chart state into the scenario first, then runs the validation on the
        /// updated data.
        /// </summary>
        public override void DataUpdated() {
            fillGUI();
            checkValidation();
        }

        private void fillGUI() {
            if (updating) {
                return;
            }
            updating = true;

            // For each entry the chart's implementation flag is passed to its product; for a
            // selected one the product is also marked as changed from its default and given the
            // entry's AktuellerBeitrag as Leistung. Entries with other keys are skipped.
            foreach (BeitragLeistungData data in beitragsOptimum1.Beitraege) {
                ILebensversicherungVALBEREL valberel = null;
                switch (data.Key) {
                    case "BUS":
                        valberel = szenario.getBUS();
                        break;
                    case "GFV":
                        valberel = szenario.getGFV();
                        break;
                }
                if (valberel != null) {
                    valberel.setzeUmsetzung(data.Umsetzung, true, true, volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
                    if (data.Umsetzung) {
                        valberel.setDefaultGeandert(true);
                        valberel.setLeistung(data.AktuellerBeitrag);
                    }
                }
            }
            updating = false;
        }

        private void SetUIControls(decimal aktuelleLeistung, decimal aktuellerBeitrag) {
            //Initialize NE total Beitrag
            betragZuverteilenGesamt = 0;
            foreach (BeitragLeistungData data in beitragsOptimum1.Beitraege) {
                betragZuverteilenGesamt += data.AktuellerBeitrag;
            }
            neVerfuegbarerBeitrag.Value = betragZuverteilenGesamt;

            //Refresh GUI
            decimal maxWert = betragZuverteilenGesamt;
            // The chart's range runs from 0 to the current total.
            beitragsOptimum1.InitializeBeitragsControl(0, maxWert, false);
            beitragsOptimum1.lblBeitrag.Text = @"Rentenleistung:";
            beitragsOptimum1.lblRente.Text = @"Vorsorgebeitrag:";
            beitragsOptimum1.hideLock();

            beitragsOptimum1.RefreshUI();

            //BO fake generien
            decimal gesamt = betragZuverteilenGesamt;
            fake.Text = "gesamte\r\nArbeitskraftabsicherung";
            fake.MinValue = 0;
            // A margin of 5 above the total keeps the summary bar's maximum above its current
            // value; for example, BUS 60 and GFV 40 give a total of 100, MaxValue 105 and, from
            // Beitraege[0], FakeTonneWert 60.
            fake.MaxValue = gesamt + 5;
            fake.AktuellerBeitrag = aktuelleLeistung;
            fake.AktuelleLeistung = aktuellerBeitrag;
            fake.Locked = true;
            fake.Color = new ColorJN(98, 182, 240);
            fake.FakeTonneFarbe = new ColorJN(37, 82, 130);
            fake.FakeTonneWert = beitragsOptimum1.Beitraege[0].AktuellerBeitrag;
            fake.FakeLueckeWert = 0;
            fake.IstLeistungMonatswert = true;

            // bOpt1 gets the range 0 to the total and the fake record, then is redrawn and its
            // text boxes refreshed from the new values.
            bOpt1.setFakeStates();
            bOpt1.InitializeRange(0, gesamt, false);
            bOpt1.MaxZuVerteilen = gesamt;
            bOpt1.SetBeitrag(fake);
            bOpt1.Invalidate();
            bOpt1.Refresh();
            bOpt1.SetTextBoxes();
        }

        /// <summary>
        /// Clamps the entered value to the range between the scenario's summed minimum and summed
        /// maximum, e.g. with bounds 50 and 2000 an entry of 3000 becomes 2000. The minimum is
        /// checked last, so it wins if it exceeds the maximum. The result becomes WunschRente, is
        /// shown again in the field and becomes the chart's amount to distribute.
        /// </summary>
        private void neVerfuegbarerBeitrag_Validated(object sender, EventArgs e) {
            decimal minVorschlag = szenario.getSummeMinimalLeistung();
            decimal maxVorschlag = szenario.getSummeMaximalLeistung();
            decimal neuerWert = Convert.ToDecimal(neVerfuegbarerBeitrag.Value);
            if (neuerWert > maxVorschlag) {
                neuerWert = maxVorschlag;
            }
            if (neuerWert < minVorschlag) {
                neuerWert = minVorschlag;
            }
            ((ROPTSzenario)Kunde.getSzenario()).setWunschRente(neuerWert);
            neVerfuegbarerBeitrag.Value = neuerWert;
            beitragsOptimum1.SetWertZuVerteilen(neuerWert);
        }

        /// <summary>
        /// First pass: for each selected entry the result is recomputed with its product's
        /// berechneBeitrag from AktuellerBeitrag, and the amounts and results are summed; only BUS
        /// amounts add to fakeTonne. Every entry's implementation flag is copied to its product,
        /// selected or not.
        /// </summary>
        private void beitragsOptimum1_ValuesChangedEvent(object sender, IList<BeitragLeistungData> beitraege) {
            decimal leistung = 0;
            decimal aktBeitrag = 0;
            //Calculate new Leistung and Max Values
            decimal fakeTonne = 0;

            foreach (BeitragLeistungData data in beitraege) {
                switch (data.Key) {
                    case "BUS":
                        if (data.Umsetzung) {
                            data.AktuelleLeistung = szenario.getBUS().berechneBeitrag(data.AktuellerBeitrag);
                            aktBeitrag += data.AktuellerBeitrag;
                            fakeTonne += data.AktuellerBeitrag;
                            leistung += data.AktuelleLeistung;
                        }
                        szenario.getBUS().setUmsetzen(data.Umsetzung);
                        break;
                    case "GFV":
                        if (data.Umsetzung) {
                            aktBeitrag += data.AktuellerBeitrag;
                            data.AktuelleLeistung = szenario.getGFV().berechneBeitrag(data.AktuellerBeitrag);
                            data.Text = szenario.getGFV().getTextShort();
                            leistung += data.AktuelleLeistung;
                        }
                        szenario.getGFV().setUmsetzen(data.Umsetzung);
                        break;
                }
            }

            // A total of zero leaves WunschRente untouched. A total below WunschRente keeps
            // WunschRente, capped at the summed maximum, as the chart's amount to distribute and
            // sums the entries again; a total at or above it replaces WunschRente. E.g.
            // WunschRente 100 with entries 70 and 50 becomes 120.
            if (aktBeitrag != 0) {
                if (aktBeitrag < ((ROPTSzenario)Kunde.getSzenario()).getWunschRente()) {
                    // For example, WunschRente 500 with a summed maximum of 400 is lowered to 400
                    // in both the field and the scenario.
                    if (((ROPTSzenario)Kunde.getSzenario()).getWunschRente() > szenario.getSummeMaximalLeistung()) {
                        decimal max = szenario.getSummeMaximalLeistung();
                        neVerfuegbarerBeitrag.Value = max;
                        ((ROPTSzenario)Kunde.getSzenario()).setWunschRente(max);
                    }

                    beitragsOptimum1.SetWertZuVerteilen(((ROPTSzenario)Kunde.getSzenario()).getWunschRente());

                    //Storing DEFAULT valberel values
                    leistung = 0;
                    aktBeitrag = 0;
                    fakeTonne = 0;

                    foreach (BeitragLeistungData data in beitraege) {
                        switch (data.Key) {
                            case "BUS":
                                if (data.Umsetzung) {
                                    aktBeitrag += data.AktuellerBeitrag;
                                    data.AktuelleLeistung = szenario.getBUS().berechneBeitrag(data.AktuellerBeitrag);
                                    fakeTonne += data.AktuellerBeitrag;
                                    leistung += data.AktuelleLeistung;
                                }
                                szenario.getBUS().setUmsetzen(data.Umsetzung);
                                break;
                            case "GFV":
                                if (data.Umsetzung) {
                                    aktBeitrag += data.AktuellerBeitrag;
                                    data.AktuelleLeistung = szenario.getGFV().berechneBeitrag(data.AktuellerBeitrag);
                                    leistung += data.AktuelleLeistung;
                                }
                                szenario.getGFV().setUmsetzen(data.Umsetzung);
                                break;
                        }
                    }
                } else {
                    neVerfuegbarerBeitrag.Value = aktBeitrag;
                    ((ROPTSzenario)Kunde.getSzenario()).setWunschRente(aktBeitrag);
                }
            }
            beitragsOptimum1.RefreshUI();

            // The summary record is changed in place, so bOpt1 sees the new totals without a new
            // SetBeitrag call.
            fake.AktuelleLeistung = leistung;
            fake.AktuellerBeitrag = aktBeitrag;
            fake.FakeTonneWert = fakeTonne;

            decimal gesamt = aktBeitrag;
            beitragsOptimum1.hideLock();
            bOpt1.InitializeRange(0, gesamt, false);
            bOpt1.MaxZuVerteilen = gesamt;
            // bOpt1's range ends at the selected total, while its record's maximum gets a margin
            // of 10 above it.
            bOpt1.BeitragLeistungData.MaxValue = gesamt + 10;
            bOpt1.Invalidate();
            bOpt1.Refresh();
            bOpt1.SetTextBoxes();

            // Finally the chart state is written into the scenario products.
            fillGUI();
        }

        private void cmdVorschlag_Click(object sender, EventArgs e) {
            berechneVorschlag();
        }

        /// <summary>
        /// Splits WunschRente between BUS and GFV: VerteileLeistungBUGFV yields the BUS share and
        /// GFV gets the rest, e.g. WunschRente 100 with a BUS share of 60 leaves 40 for GFV. The
        /// shares are then clamped to the entries' bounds and written to the chart, the products
        /// and WunschRente.
        /// </summary>
        private void berechneVorschlag() {
            VALBEREL.BUS bus = szenario.getBUS();
            VALBEREL.GFV gfv = szenario.getGFV();

            decimal betrag = ((ROPTSzenario)Kunde.getSzenario()).getWunschRente();

            decimal beitragAktionsradiusBU = RentenoptimiererBeitragsverteilung.VerteileLeistungBUGFV(szenario, betrag);
            decimal beitragAktionsradiusGFV = betrag - beitragAktionsradiusBU;

            // A positive share marks its product for implementation and records an adjusted term
            // for it in the scenario.
            if (beitragAktionsradiusBU > 0) {
                szenario.getBUS().setUmsetzen(true);
                szenario.setLaufzeitAngepasst("BUS");
            } else {
                szenario.getBUS().setUmsetzen(false);
                beitragsOptimum1.Beitraege[0].Umsetzung = true;
            }

            if (beitragAktionsradiusGFV > 0) {
                szenario.getGFV().setUmsetzen(true);
                szenario.setLaufzeitAngepasst("GFV");
            } else {
                szenario.getGFV().setUmsetzen(false);
                beitragsOptimum1.Beitraege[1].Umsetzung = false;
            }

            // Summed product bounds; they decide below whether a desired amount is out of reach
            // for both products together.
            decimal ausgabenMin = bus.getMinLeistung() + gfv.getMinLeistung();
            decimal ausgabenMax = bus.getMaxLeistung() + gfv.getMaxLeistung();

            //Falls eines 0-setzen Wert in eines anderen Stecken
            if (beitragAktionsradiusBU == 0) {
                beitragAktionsradiusGFV = validateMin(beitragAktionsradiusGFV,
                                                      beitragsOptimum1.Beitraege[1].MinValue);
                beitragAktionsradiusGFV = validateMax(beitragAktionsradiusGFV,
                                                      beitragsOptimum1.Beitraege[1].MaxValue);
            } else if (beitragAktionsradiusGFV == 0) {
                beitragAktionsradiusBU = validateMin(beitragAktionsradiusBU,
                                                     beitragsOptimum1.Beitraege[0].MinValue);
                beitragAktionsradiusBU = validateMax(beitragAktionsradiusBU,
                                                     beitragsOptimum1.Beitraege[0].MaxValue);
            } else { //Available Auswahl:
                // Both shares are positive here. Above the summed maxima both go to their maxima;
                // below the summed minima the whole amount goes to the larger share, clamped, and
                // the other becomes zero; otherwise each share is clamped on its own.
                if (betrag > ausgabenMax) {
                    beitragAktionsradiusBU = beitragsOptimum1.Beitraege[0].MaxValue;
                    beitragAktionsradiusGFV = beitragsOptimum1.Beitraege[1].MaxValue;
                } else if (betrag < ausgabenMin) {
                    if (beitragAktionsradiusGFV > beitragAktionsradiusBU) {
                        beitragAktionsradiusGFV = validateMin(betrag, beitragsOptimum1.Beitraege[1].MinValue);
                        beitragAktionsradiusGFV = validateMax(beitragAktionsradiusGFV,
                                                              beitragsOptimum1.Beitraege[1].MaxValue);
                        beitragAktionsradiusBU = 0;
                    } else {
                        beitragAktionsradiusBU = validateMin(betrag, beitragsOptimum1.Beitraege[0].MinValue);
                        beitragAktionsradiusBU = validateMax(beitragAktionsradiusBU,
                                                             beitragsOptimum1.Beitraege[0].MaxValue);
                        beitragAktionsradiusGFV = 0;
                    }
                } else {
                    // The unclamped shares are kept so that an amount removed from one share by
                    // clamping can be moved to the other. E.g. WunschRente 100 split 80/20 with a
                    // BUS maximum of 70 gives BUS 70 and GFV 20 + 10 = 30, which is then clamped
                    // again.
                    decimal BURound = beitragAktionsradiusBU;
                    decimal GFVRound = beitragAktionsradiusGFV;
                    beitragAktionsradiusBU = validateMin(beitragAktionsradiusBU,
                                                         beitragsOptimum1.Beitraege[0].MinValue);
                    beitragAktionsradiusBU = validateMax(beitragAktionsradiusBU,
                                                         beitragsOptimum1.Beitraege[0].MaxValue);
                    beitragAktionsradiusGFV = validateMin(beitragAktionsradiusGFV,
                                                          beitragsOptimum1.Beitraege[1].MinValue);
                    beitragAktionsradiusGFV = validateMax(beitragAktionsradiusGFV,
                                                          beitragsOptimum1.Beitraege[1].MaxValue);
                    if (beitragAktionsradiusBU + beitragAktionsradiusGFV != betrag) {
                        //Versuche errechneten Wert als Maximum und zurueck zu erreichen
                        if (beitragAktionsradiusBU != BURound) {
                            beitragAktionsradiusGFV += BURound - beitragAktionsradiusBU;
                        } else if (beitragAktionsradiusGFV != GFVRound) {
                            beitragAktionsradiusBU += GFVRound - beitragAktionsradiusGFV;
                        }
                        //Revalidate
                        beitragAktionsradiusBU = validateMin(beitragAktionsradiusBU,
                                                             beitragsOptimum1.Beitraege[0].MinValue);
                        beitragAktionsradiusBU = validateMax(beitragAktionsradiusBU,
                                                             beitragsOptimum1.Beitraege[0].MaxValue);
                        beitragAktionsradiusGFV = validateMin(beitragAktionsradiusGFV,
                                                              beitragsOptimum1.Beitraege[1].MinValue);
                        beitragAktionsradiusGFV = validateMax(beitragAktionsradiusGFV,
                                                              beitragsOptimum1.Beitraege[1].MaxValue);
                    }
                }
            }

            // A positive share is written to its entry with the result from berechneBeitrag,
            // selected, unlocked and set as the product's Leistung; a zero share leaves the entry
            // zeroed, unselected and locked.
            decimal aktBeitrag = beitragAktionsradiusBU + beitragAktionsradiusGFV;
            decimal aktLeistung = 0;

            if (beitragAktionsradiusBU > 0) {
                decimal leistung = bus.berechneBeitrag(beitragAktionsradiusBU);
                aktLeistung += leistung;
                beitragsOptimum1.Beitraege[0].AktuellerBeitrag = beitragAktionsradiusBU;
                beitragsOptimum1.Beitraege[0].AktuelleLeistung = leistung;
                beitragsOptimum1.Beitraege[0].Umsetzung = true;
                szenario.getBUS().setLeistung(beitragAktionsradiusBU);
                beitragsOptimum1.Beitraege[0].Locked = false;
            } else {
                beitragsOptimum1.Beitraege[0].AktuellerBeitrag = 0;
                beitragsOptimum1.Beitraege[0].AktuelleLeistung = 0;
                beitragsOptimum1.Beitraege[0].Umsetzung = false;
                beitragsOptimum1.Beitraege[0].Locked = true;
            }

            if (beitragAktionsradiusGFV > 0) {
                decimal leistung = gfv.berechneBeitrag(beitragAktionsradiusGFV);
                aktLeistung += leistung;
                beitragsOptimum1.Beitraege[1].AktuellerBeitrag = beitragAktionsradiusGFV;
                beitragsOptimum1.Beitraege[1].AktuelleLeistung = leistung;
                beitragsOptimum1.Beitraege[1].Umsetzung = true;
                szenario.getGFV().setLeistung(beitragAktionsradiusGFV);
                beitragsOptimum1.Beitraege[1].Locked = false;
            } else {
                beitragsOptimum1.Beitraege[1].AktuellerBeitrag = 0;
                beitragsOptimum1.Beitraege[1].AktuelleLeistung = 0;
                beitragsOptimum1.Beitraege[1].Umsetzung = false;
                beitragsOptimum1.Beitraege[1].Locked = true;
            }

            ((ROPTSzenario)Kunde.getSzenario()).setWunschRente(aktBeitrag);

            // WunschRente now equals the allocated sum, which SetUIControls also shows in the
            // input field as the sum of the entries.
            SetUIControls(aktBeitrag, aktLeistung);
        }

        /// <summary>
        /// Used together with validateMax, minimum first, so with a minimum above the maximum the
        /// maximum wins.
        /// </summary>
        private decimal validateMin(decimal wert, decimal min) {
            if (wert < min) {
                return min;
            }
            return wert;
        }

        private decimal validateMax(decimal wert, decimal max) {
            if (wert > max) {
                return max;
            }
            return wert;
        }

        /// <summary>
        /// Opens the info box by its key with title and caption.
        /// </summary>
        private void infoButton1_Click(object sender, EventArgs e) {
            openInfoBox("InfoROVorschlagArbeitskraftabsicherung", "Vorschlag Arbeitskraftabsicherung", "Info");
        }
    }
}
