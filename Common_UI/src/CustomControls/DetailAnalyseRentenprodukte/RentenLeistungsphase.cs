/*
 * Shows the payout-phase rows (Leistungsphase) of one pension, capital or fund-switch provision
 * path in the fgRenten grid, either as returned by the path or converted through
 * getLeistungsphaseMonatsWerte. A non-null assignment to any of the three path properties clears
 * the other two and rebuilds the grid through fillGUI. fillGUI first reads the person selection
 * and the month/year choice from the nearest DetailAnalysen or DetailAnalysenFondswechel ancestor,
 * then chooses the column set and row source for the active path. The radio-button handlers work
 * the other way round: they write the user's choice back to that ancestor and rebuild, so the
 * ancestor holds the setting.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;

namespace Common_UI.CustomControls.DetailAnalyseRentenprodukte
{
    public partial class RentenLeistungsphase : UIBasisControl
    {
        /// <summary>
        /// Only one of these three fields is expected to be set; fillGUI checks them in this order
        /// and uses the first non-null one.
        /// </summary>
        private VersorgungswegRente versorgungsweg;
        private VersorgungswegKapital versorgungswegKapital;
        private VersorgungswegFondswechsel versorgungswegFondswechsel;
        /// <summary>
        /// Starts true so rows are converted to monthly values until an ancestor setting or the
        /// year radio button says otherwise.
        /// </summary>
        private bool monatswerte = true; 
        private bool onlyJahreswerte;
        /// <summary>
        /// Lets getJahreswerteSetting apply the monthly default only on its first call, when no
        /// matching ancestor exists.
        /// </summary>
        private bool firstStart = true;

        public RentenLeistungsphase()
        {
            InitializeComponent();
            setVisualStyle();
        }

        /// <summary>
        /// Hidden keeps the designer from writing this value into generated form code, so it is
        /// only set at run time.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public VersorgungswegRente Versorgungsweg
        {
            get { return versorgungsweg; }
            set
            {
                versorgungsweg = value;
                // Assigning null only clears this field; the other paths and the grid stay as they
                // were and no refill happens.
                if (value != null)
                {
                    versorgungswegKapital = null;
                    versorgungswegFondswechsel = null;
                    fillGUI();
                }
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public VersorgungswegKapital VersorgungswegKapital
        {
            get { return versorgungswegKapital; }
            set
            {
                versorgungswegKapital = value;
                if (value != null)
                {
                    versorgungswegFondswechsel = null;
                    versorgungsweg = null;
                    fillGUI();
                }
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public VersorgungswegFondswechsel VersorgungswegFondswechsel
        {
            get { return versorgungswegFondswechsel; }
            set
            {
                versorgungswegFondswechsel = value;
                if (value != null)
                {
                    versorgungswegKapital = null;
                    versorgungsweg = null;
                    fillGUI();
                }
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool OnlyJahreswerte
        {
            get { return onlyJahreswerte; }
            set
            {
                // The field is set before rdbProMonat is unchecked, so the resulting
                // CheckedChanged run of toggleMonatsWerte already sees OnlyJahreswerte and skips
                // writing back to the ancestor.
                onlyJahreswerte = value;
                if (onlyJahreswerte)
                {
                    monatswerte = false;
                    rdbProMonat.Checked = monatswerte;
                }
                // Hiding the month/year panel leaves no way to switch back to monthly values while
                // the flag is true; setting it to false shows the panel again but does not restore
                // monatswerte.
                pnltop.Visible = !onlyJahreswerte;
                // Runs even when no path is set; the grid then gets the column set with zero rows.
                fillGUI();
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool Monatswerte
        {
            get
            {
                return monatswerte;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override void fillGUI()
        {
            // Stops here in the designer, where ancestors, Kunde and the configuration are not
            // available.
            if (DesignMode)
            {
                return;
            }
            // All three buttons are re-enabled on each run so that a restriction from an earlier
            // BAV path does not carry over to the next one.
            rdbGesamt.Enabled = true;
            rdbInteressent.Enabled = true;
            rdbEhepartner.Enabled = true;
            // Changing a radio button's Checked here raises its CheckedChanged handler, which can
            // call fillGUI again before this call continues.
            getVIPASetting();
            getJahreswerteSetting();
            string ueberschriftVI = "Bruttorente";
            bool ausgabeaufschlag = false;
            bool kapital = false;
            bool working = true;
            bool ausschuettung = false;
            bool entnahme = false;
            // Defaults for an ordinary pension: the column flags below start with a Bruttorente
            // column and Versorgungsfreibetrag and Kranken-/Pflegeversicherung switched on; each
            // path then adjusts them.
            bool versorgungsfreibetrag = true;
            bool kranken_pflegeversicherung = true;
            // A configuration switch can turn off the health and care insurance column for every
            // path.
            if (!ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().isBeruecksichtigungRenteBeiFreiwilligKrankenversichert())
            {
                kranken_pflegeversicherung = false;
            }
            // Stays empty when no path is set, which yields a grid without rows.
            IListJN<Leistungsphase> leistungsphasen = new ListJN<Leistungsphase>();
            if (versorgungsweg != null)
            {
                VersorgungswegeOutput versorgungswegOutput = versorgungsweg.getVersorgungsweg();
                // Only the Homburger and Hardenberger pension types keep the Versorgungsfreibetrag
                // column flag on.
                if (versorgungsweg.getRententyp() != Rententyp.Homburger && versorgungsweg.getRententyp() != Rententyp.Hardenberger)
                {
                    versorgungsfreibetrag = false;
                }
                if ((versorgungsweg is VersorgungsWegRiester) || 
                   (versorgungsweg is VersorgungsWegBetrieblicheAltersVorsorge) || 
                   (versorgungsweg is VersorgungsWegBAVUnterstuetzungskasse) || 
                   (versorgungsweg is VersorgungsWegBAVPensionskasse) || 
                   (versorgungsweg is VersorgungsWegBAVPensionsfonds) || 
                   (versorgungsweg is VersorgungsWegBAVDirektzusage))
                {
                    // The person selection is only shown for married customers; for anyone else
                    // the Interessent values are used.
                    pnlInteressentEhepartner.Visible = Kunde.isVerheiratet();
                    if (Kunde.isVerheiratet())
                    {
                        if ((versorgungsweg is VersorgungsWegBetrieblicheAltersVorsorge) || 
                           (versorgungsweg is VersorgungsWegBAVUnterstuetzungskasse) || 
                           (versorgungsweg is VersorgungsWegBAVPensionskasse) || 
                           (versorgungsweg is VersorgungsWegBAVPensionsfonds) || 
                           (versorgungsweg is VersorgungsWegBAVDirektzusage))
                        {
                            // If only one spouse qualifies for BAV support, the selection is
                            // forced to that spouse and Gesamt is disabled. If neither qualifies,
                            // only the second block runs, leaving Interessent checked.
                            if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Vorsorgeinteressent) &&
                                Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Vorsorgepartner))
                            {
                                rdbGesamt.Enabled = false;
                                rdbInteressent.Enabled = false;
                                rdbEhepartner.Checked = true;
                            }
                            if (!Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Vorsorgepartner))
                            {
                                rdbGesamt.Enabled = false;
                                rdbEhepartner.Enabled = false;
                                rdbInteressent.Checked = true;
                            }
                        }
                        // Checked in this order, so if no button is checked the Gesamt values are
                        // used.
                        if (rdbInteressent.Checked)
                        {
                            leistungsphasen = versorgungswegOutput.getVersorgungVI().getLeistungsphase();
                        }
                        else if (rdbEhepartner.Checked)
                        {
                            leistungsphasen = versorgungswegOutput.getVersorgungPA().getLeistungsphase();

                        }
                        else
                        {
                            leistungsphasen = versorgungswegOutput.getVersorgungGesamt().getLeistungsphase();
                        }
                    }
                    else
                    {
                        leistungsphasen = versorgungswegOutput.getVersorgungVI().getLeistungsphase();
                    }
                }
                else
                {
                    // Other pension types have no per-person split, so the selection panel is
                    // hidden and the combined values are shown.
                    pnlInteressentEhepartner.Visible = false;
                    leistungsphasen = versorgungswegOutput.getVersorgungGesamt().getLeistungsphase();
                }
            }
            else if (versorgungswegKapital != null)
            {
                // Capital paths always show combined values with the Versorgungsfreibetrag flag
                // off; other capital types keep the Bruttorente heading.
                versorgungsfreibetrag = false;
                pnlInteressentEhepartner.Visible = false;
                VersorgungswegeOutput versorgungswegKapitalOutput = versorgungswegKapital.getVersorgungsweg();
                leistungsphasen = versorgungswegKapitalOutput.getVersorgungGesamt().getLeistungsphase();
                //Kapital
                if (versorgungswegKapital.getRententyp() == Rententyp.Fondsentnahme ||
                    versorgungswegKapital.getRententyp() == Rententyp.Fonds_Optimum ||
                    versorgungswegKapital.getRententyp() == Rententyp.Robecco ||
                    versorgungswegKapital.getRententyp() == Rententyp.Deka)
                {
                    ueberschriftVI = "Entnahme";
                    ausgabeaufschlag = true;
                    kapital = true;
                    working = false;
                    ausschuettung = true;
                    entnahme = true;
                }
            }
            else if (versorgungswegFondswechsel != null)
            {
                // A fund-switch path always uses the same withdrawal layout as the fund-based
                // capital types.
                ueberschriftVI = "Entnahme";
                ausgabeaufschlag = true;
                kapital = true;
                working = false;
                ausschuettung = true;
                entnahme = true;
                versorgungsfreibetrag = false;
                pnlInteressentEhepartner.Visible = false;
                int anzahlFondswechsel = versorgungswegFondswechsel.getAnzahlFondswechsel(); ;
                // Rows come from the capital path that getVersorgungswegKapital returns for the
                // number of fund switches.
                VersorgungswegeOutput versorgungswegKapitalOutput = versorgungswegFondswechsel.getVersorgungswegKapital(anzahlFondswechsel).getVersorgungsweg();
                leistungsphasen = versorgungswegKapitalOutput.getVersorgungGesamt().getLeistungsphase();           
            }
            IListJN<GridColumnDescription> gridColumnDescriptions = new ListJN<GridColumnDescription>();
            // The last argument of each description is the flag chosen above; Steuerbelastung and
            // Nettorente use the overload without it.
            gridColumnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 0, string.Empty, true));
            gridColumnDescriptions.add(new GridColumnDescription("Ausgabeaufschlag", typeof(decimal), 0, "C2", ausgabeaufschlag));
            gridColumnDescriptions.add(new GridColumnDescription("Fondskapital", typeof(decimal), 0, "C2", kapital));
            // This column's heading depends on the path, but its values always come from
            // getBruttorente below.
            gridColumnDescriptions.add(new GridColumnDescription(ueberschriftVI, typeof(decimal), 0, "C2", working));
            gridColumnDescriptions.add(new GridColumnDescription("Ausschüttung", typeof(decimal), 0, "C2", ausschuettung));
            gridColumnDescriptions.add(new GridColumnDescription("Versorgungsfreibetrag", typeof(decimal), 0, "C2", versorgungsfreibetrag));
            gridColumnDescriptions.add(new GridColumnDescription("Steuerbelastung", typeof(decimal), 0, "C2"));
            gridColumnDescriptions.add(new GridColumnDescription("Kranken-/Pflegeversicherung", typeof(decimal), 0, "C2", kranken_pflegeversicherung));
            gridColumnDescriptions.add(new GridColumnDescription("Entnahme", typeof(decimal), 0, "C2", entnahme));
            gridColumnDescriptions.add(new GridColumnDescription("Nettorente", typeof(decimal), 0, "C2"));
            
            IListJN<object[]> rows = new ListJN<object[]>();
            foreach (Leistungsphase leistungsphase in leistungsphasen)
            {
                // The row order of values must match the column order above; for example the
                // Versorgungsfreibetrag column is filled from getDeltaVersorgungsbezuege and
                // Kranken-/Pflegeversicherung from getSozialversicherungsbelastung.
                Leistungsphase lp = leistungsphase;
                if (monatswerte)
                {
                    // With monthly display each year's record is replaced by its monthly form; the
                    // year column still comes from getAuszahlungsjahr.
                    lp = leistungsphase.getLeistungsphaseMonatsWerte();
                }
                rows.add(new object[]
                               {
                                   lp.getAuszahlungsjahr(), 
                                   lp.getAusgabeaufschlag(), 
                                   lp.getKapital(), 
                                   lp.getBruttorente(),
                                   lp.getAusschuettung(),
                                   lp.getDeltaVersorgungsbezuege(),
                                   lp.getSteuerbelastung(),
                                   lp.getSozialversicherungsbelastung(),
                                   lp.getEntnahme(),
                                   lp.getNettorente()
                               });
            }
            // The grid takes both the column descriptions and the rows in one call, so column
            // flags and data are always replaced together.
            fgRenten.setData(gridColumnDescriptions, rows);
        }

        /// <summary>
        /// Only rdbProMonat has a handler; because both buttons share pnltop, checking rdbProJahr
        /// unchecks rdbProMonat and reaches this handler.
        /// </summary>
        private void rdbProMonat_CheckedChanged(object sender, EventArgs e)
        {
            toggleMonatsWerte();
        }

        private void toggleMonatsWerte()
        {
            // Both buttons are tested because during a switch one may be unchecked before the
            // other is checked; monthly mode needs rdbProMonat checked and rdbProJahr unchecked.
            if (rdbProMonat.Checked && !this.rdbProJahr.Checked)
            {
                monatswerte = true;
            }
            else
            {
                monatswerte = false;
            }
            // Writes the choice to the ancestor before refilling, because fillGUI reads it back
            // through getJahreswerteSetting and would otherwise restore the old value.
            setJahreswerteSetting();
            // No refill without a path, since the grid would only be rebuilt empty.
            if (this.versorgungsweg != null || this.versorgungswegKapital != null || this.versorgungswegFondswechsel != null)
            {
                fillGUI();
            }
        }

        /// <summary>
        /// A switch raises CheckedChanged on both the button losing and the one gaining the check,
        /// so this write-back and refill can run more than once per click.
        /// </summary>
        private void rdbInteressent_CheckedChanged(object sender, EventArgs e)
        {
            // The choice must reach the ancestor before fillGUI, which reads it back in
            // getVIPASetting.
            setVIPASetting();
            fillGUI();
        }

        private void rdbEhepartner_CheckedChanged(object sender, EventArgs e)
        {
            setVIPASetting();
            fillGUI();
        }

        private void rdbGesamt_CheckedChanged(object sender, EventArgs e)
        {
            setVIPASetting();
            fillGUI();
        }

        private void getJahreswerteSetting()
        {
            // When only yearly values are allowed, the radio buttons and monatswerte were already
            // fixed by OnlyJahreswerte and the ancestor is not consulted.
            if (this.OnlyJahreswerte)
            {
                return;
            }
            // The loop variable is declared outside so that after the loop c tells whether a
            // matching ancestor was found (non-null) or not (null).
            Control c = this.Parent;
            for (; c != null; c = c.Parent)
            {
                if (c is DetailAnalysen)
                {
                    // Example: ShowJahreswerte true unchecks rdbProMonat and checks rdbProJahr,
                    // which sets monatswerte to false.
                    rdbProMonat.Checked = !((DetailAnalysen)c).ShowJahreswerte;
                    rdbProJahr.Checked = ((DetailAnalysen)c).ShowJahreswerte;
                    if (rdbProMonat.Checked && !this.rdbProJahr.Checked)
                    {
                        monatswerte = true;
                    }
                    else
                    {
                        monatswerte = false;
                    }
                    break;
                }
                if (c is DetailAnalysenFondswechel)
                {
                    rdbProMonat.Checked = !((DetailAnalysenFondswechel)c).ShowJahreswerte;
                    rdbProJahr.Checked = ((DetailAnalysenFondswechel)c).ShowJahreswerte;
                    if (rdbProMonat.Checked && !this.rdbProJahr.Checked)
                    {
                        monatswerte = true;
                    }
                    else
                    {
                        monatswerte = false;
                    }
                    break;
                }
            }
            // Without a matching ancestor the monthly default is forced once; on later calls the
            // buttons keep whatever the user chose.
            if (firstStart)
            {
                if (c == null)
                {
                    rdbProMonat.Checked = true;
                    rdbProJahr.Checked = false;
                    if (rdbProMonat.Checked && !this.rdbProJahr.Checked)
                    {
                        monatswerte = true;
                    }
                    else
                    {
                        monatswerte = false;
                    }
                }
                firstStart = false;
            }
        }

        private void setJahreswerteSetting()
        {
            if (this.OnlyJahreswerte)
            {
                return;
            }
            // Only the nearest matching ancestor is updated; with none, the choice stays local to
            // this control.
            for (Control c = this.Parent; c != null; c = c.Parent)
            {
                if (c is DetailAnalysen)
                {
                    ((DetailAnalysen)c).ShowJahreswerte = !monatswerte;
                    break;
                }
                if (c is DetailAnalysenFondswechel)
                {
                    ((DetailAnalysenFondswechel)c).ShowJahreswerte = !monatswerte;
                    break;
                }
            }
        }

        private void setVIPASetting()
        {
            // Any button state other than Interessent or Ehepartner checked is stored as Gesamt.
            for (Control c = this.Parent; c != null; c = c.Parent)
            {
                if (c is DetailAnalysen)
                {
                    if (rdbInteressent.Checked)
                    {
                        ((DetailAnalysen)c).ShowVIPA = VIPA.Vorsorgeinteressent;
                    }
                    else if (rdbEhepartner.Checked)
                    {
                        ((DetailAnalysen)c).ShowVIPA = VIPA.Vorsorgepartner;
                    }
                    else
                    {
                        ((DetailAnalysen)c).ShowVIPA = VIPA.Gesamt;
                    }
                    break;
                }
                if (c is DetailAnalysenFondswechel)
                {
                    if (rdbInteressent.Checked)
                    {
                        ((DetailAnalysenFondswechel)c).ShowVIPA = VIPA.Vorsorgeinteressent;
                    }
                    else if (rdbEhepartner.Checked)
                    {
                        ((DetailAnalysenFondswechel)c).ShowVIPA = VIPA.Vorsorgepartner;
                    }
                    else
                    {
                        ((DetailAnalysenFondswechel)c).ShowVIPA = VIPA.Gesamt;
                    }
                    break;
                }
            }
        }

        private void getVIPASetting()
        {
            // Reads from the nearest matching ancestor; with none the buttons keep their state,
            // where the designer checks rdbInteressent.
            for (Control c = this.Parent; c != null; c = c.Parent)
            {
                if (c is DetailAnalysen)
                {
                    if (((DetailAnalysen)c).ShowVIPA == VIPA.Vorsorgeinteressent)
                    {
                        rdbInteressent.Checked = true;
                    }
                    else if (((DetailAnalysen)c).ShowVIPA == VIPA.Vorsorgepartner)
                    {
                        rdbEhepartner.Checked = true;
                    }
                    else
                    {
                        // Every ShowVIPA value other than Vorsorgeinteressent or Vorsorgepartner
                        // selects Gesamt.
                        rdbGesamt.Checked = true;
                    }
                    break;
                }
                if (c is DetailAnalysenFondswechel)
                {
                    if (((DetailAnalysenFondswechel)c).ShowVIPA == VIPA.Vorsorgeinteressent)
                    {
                        rdbInteressent.Checked = true;
                    }
                    else if (((DetailAnalysenFondswechel)c).ShowVIPA == VIPA.Vorsorgepartner)
                    {
                        rdbEhepartner.Checked = true;
                    }
                    else
                    {
                        rdbGesamt.Checked = true;
                    }
                    break;
                }
            }
        }
    }
}
