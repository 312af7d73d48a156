/*
 * Lets the user split a total contribution across up to four insurance products of the current
 * scenario, using the BeitragsOptimum control. The constructor picks each product whose slot in
 * getEignungLueckeNachBestehenderVersorgung is not Grau and turns it into a BeitragLeistungData
 * entry. It then seeds the control with the sum of those entries' contributions and with the
 * customer's stored wish contribution. After that, two paths feed each other. The control's
 * ValuesChangedEvent writes benefits and selection flags back into the scenario and copies the
 * total into the currency input. Validating that input sends a new amount to distribute back into
 * the control.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using EvnoTo.BIO;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using EvnoTo.BOPT.Model.Szenariodaten;
using DrateMex.BIO.ApplicationFrames.BeitragsErfassung;
using DrateMex.BIO.CustomControls.Beitragsoptimierer;
using Common_Base.Application;
using Common_Base.Config;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Infragistics.Win.Misc;

namespace DrateMex.BOPT.ApplicationControls
{
    public partial class Optimierer : UIBasis
    {
        /// <summary>
        /// Stays null when the constructor returns early for lack of an application context. The
        /// ValuesChangedEvent handler dereferences it, but that handler is only registered after it
        /// is set.
        /// </summary>
        private readonly BIOSzenario szenario;
        /// <summary>
        /// Holds the offered products in the order the constructor adds them (SKV, BUS, GFV, RLS),
        /// which is also the order of the entries in the control.
        /// </summary>
        private readonly ListJN<ILebensversicherungVALBEREL> versicherungen = new ListJN<ILebensversicherungVALBEREL>();
        /// <summary>
        /// Sum of the starting contributions of all entries; entries not marked for implementation
        /// add 0. Being readonly, it reflects only the state at construction.
        /// </summary>
        private readonly decimal betragZuverteilenGesamt;
        /// <summary>
        /// Re-entry guard for neVerfuegbarerBeitrag_Validated while it pushes a value into the
        /// control.
        /// </summary>
        private bool suspendValidatedEvent;
        private bool updating;

        public Optimierer()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            
            // Without an application context no scenario can be read, so the control stays empty
            // and szenario remains null.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            szenario = (BIOSzenario)Kunde.getSzenario();

            beitragsOptimum1.panel1.Width = 97;

            // A product is offered only if its suitability slot is not Grau. Index 0 gates SKV, 3
            // gates BUS, 2 gates GFV and 6 gates RLS.
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0) != Ampel.Grau)
                versicherungen.add(szenario.getSKV());

            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) != Ampel.Grau)
                versicherungen.add(szenario.getBUS());

            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) != Ampel.Grau)
                versicherungen.add(szenario.getGFV());

            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6) != Ampel.Grau)
                versicherungen.add(szenario.getRLS());

            foreach (ILebensversicherungVALBEREL neu in versicherungen)
            {
                var obj = new BeitragLeistungData
                              {
                                  Text = neu.getTextShort(),
                                  Key = neu.getKey(),
                                  MaxValue = neu.getMaxBeitrag(),
                                  MinValue = neu.getMinBeitrag(),
                                  IstLeistungMonatswert = neu.isProduktMitMonatlicherLeistung(),
                                  Umsetzung = neu.isUmsetzen(),
                                  ILebensversicherungVALBEREL = neu,
                                  TextAlignmentTop = true
                              };

                #region Setze CalcButtonForm

                // All four known keys get the same blue chart color and their own entry form. Any
                // other key keeps no CalcButtonForm and the default color.
                switch (obj.Key)
                {
                    case "BUS":
                        obj.CalcButtonForm = typeof (Erfassung_BUS);
                        obj.Color = ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
                        break;
                    case "GFV":
                        obj.CalcButtonForm = typeof (Erfassung_GFV);
                        obj.Color = ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
                        break;
                    case "SKV":
                        obj.CalcButtonForm = typeof(Erfassung_SKV);
                        obj.Color = ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
                        break;
                    case "RLS":
                        obj.CalcButtonForm = typeof(Erfassung_RLS);
                        obj.Color = ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
                        break;
                    default:
                        break;
                }

                #endregion

                // A product not marked for implementation starts at contribution 0 and benefit 0
                // and is locked in the control.
                if (neu.isUmsetzen())
                {
                    obj.AktuellerBeitrag = neu.getBeitrag();
                    obj.AktuelleLeistung = neu.getLeistung();
                }
                else
                {
                    obj.AktuelleLeistung = 0;
                    obj.AktuellerBeitrag = 0;
                    obj.Locked = true;
                }
                beitragsOptimum1.Beitraege.Add(obj);
            }

            foreach (BeitragLeistungData dat in beitragsOptimum1.Beitraege)
            {
                betragZuverteilenGesamt += dat.AktuellerBeitrag;
            }

            // The range passed is 0 up to the summed contributions. For example, SKV 40 and BUS 60
            // selected with GFV unselected gives 0 to 100.
            beitragsOptimum1.InitializeBeitragsControl(0, betragZuverteilenGesamt, false);

            //register for user changes
            beitragsOptimum1.ValuesChangedEvent += beitragsOptimum1_ValuesChangedEvent;

            //setze default Wert aus Kunde
            beitragsOptimum1.SetWertZuVerteilen(((BOPTSzenario) Kunde.getSzenario()).getWunschBeitrag());
            // The same wish contribution seeds both the control and the input so that they start
            // in agreement.
            neVerfuegbarerBeitrag.Value = ((BOPTSzenario)Kunde.getSzenario()).getWunschBeitrag();

            setVisualStyle();
        }

        #region UIBasis Members

        /// <summary>
        /// Refills the display, then calls checkValidation.
        /// </summary>
        public override void DataUpdated()
        {
            fillGUI();
            checkValidation();
        }

        #endregion

        private void fillGUI()
        {
            if (updating)
                return;

            updating = true;

            updating = false;
        }

        /// <summary>
        /// Runs when the user changes the distribution. For each selected entry it adds the
        /// contribution to the total, recomputes the benefit with the product's berechneLeistung,
        /// and stores that benefit on both the entry and the scenario. SKV and RLS are also flagged
        /// as changed from their defaults. The selection flag is written back for every entry,
        /// selected or not. Example: SKV 50 and BUS 30 selected with RLS 20 deselected gives a
        /// total of 80, and RLS only gets setUmsetzen(false).
        /// </summary>
        private void beitragsOptimum1_ValuesChangedEvent(object sender, IList<BeitragLeistungData> beitraege)
        {
            var par = 0m;
            foreach (BeitragLeistungData dat in beitraege)
            {
                switch (dat.Key)
                {
                    case "SKV":
                        if (dat.Umsetzung)
                        {
                            par = par + dat.AktuellerBeitrag;
                            dat.AktuelleLeistung = szenario.getSKV().berechneLeistung(dat.AktuellerBeitrag);
                            szenario.getSKV().setDefaultGeandert(true);
                            szenario.getSKV().setLeistung(dat.AktuelleLeistung);
                        }
                        szenario.getSKV().setUmsetzen(dat.Umsetzung);
                        break;
                    case "RLS":
                        if (dat.Umsetzung)
                        {
                            par = par + dat.AktuellerBeitrag;
                            dat.AktuelleLeistung = szenario.getRLS().berechneLeistung(dat.AktuellerBeitrag);
                            szenario.getRLS().setDefaultGeandert(true);
                            szenario.getRLS().setLeistung(dat.AktuelleLeistung);
                        }
                        szenario.getRLS().setUmsetzen(dat.Umsetzung);
                        break;
                    case "BUS":
                        if (dat.Umsetzung)
                        {
                            par = par + dat.AktuellerBeitrag;
                            dat.AktuelleLeistung = szenario.getBUS().berechneLeistung(dat.AktuellerBeitrag);
                            szenario.getBUS().setLeistung(dat.AktuelleLeistung);
                        }
                        szenario.getBUS().setUmsetzen(dat.Umsetzung);
                        break;
                    case "GFV":
                        if (dat.Umsetzung)
                        {
                            par = par + dat.AktuellerBeitrag;
                            dat.AktuelleLeistung = szenario.getGFV().berechneLeistung(dat.AktuellerBeitrag);
                            szenario.getGFV().setLeistung(dat.AktuelleLeistung);
                        }
                        szenario.getGFV().setUmsetzen(dat.Umsetzung);
                        break;
                }
            }
            ((BOPTSzenario) Kunde.getSzenario()).setWunschBeitrag(par);

            // The input and the control's amount to distribute are updated only when the total
            // actually differs, so an unchanged total leaves the control as it is.
            if (neVerfuegbarerBeitrag.Value != par)
            {
                neVerfuegbarerBeitrag.Value = par;
                beitragsOptimum1.SetWertZuVerteilen(par);
            }

            beitragsOptimum1.RefreshUI();
        }

        /// <summary>
        /// Sends a typed total to the control. The flag blocks re-entry while SetWertZuVerteilen
        /// runs. A null Value becomes 0 through Convert.ToDecimal.
        /// </summary>
        private void neVerfuegbarerBeitrag_Validated(object sender, EventArgs e)
        {
            if (suspendValidatedEvent)
                return;
            suspendValidatedEvent = true;

            decimal wert = Convert.ToDecimal(neVerfuegbarerBeitrag.Value);

            beitragsOptimum1.SetWertZuVerteilen(wert);

            suspendValidatedEvent = false;
        }

        /// <summary>
        /// Both radio buttons share this handler, so one switch raises it twice. Each call reads
        /// rbProzent.Checked, so both calls set the same mode on every entry.
        /// </summary>
        private void rbBeitrag_CheckedChanged(object sender, EventArgs e)
        {
            foreach (BeitragLeistungData data in beitragsOptimum1.Beitraege)
            {
                if (rbProzent.Checked)
                {
                    data.DisplayMode = DisplayModeBOPT.Percentage;
                }
                else
                {
                    data.DisplayMode = DisplayModeBOPT.Absolute;
                }
            }

            beitragsOptimum1.RefreshUI();
        }

        /// <summary>
        /// Shows the help text keyed InfoBOPTGesamtbeitrag for the total contribution field.
        /// </summary>
        private void btnInfo_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBOPTGesamtbeitrag", "Gesamtbeitrag", "Info");
        }
    }
}
