/*
 * Shows the client's need for income-protection cover in three columns: occupational disability,
 * loss of basic abilities and earning incapacity. For each column it subtracts the statutory
 * reduced-earnings pension and existing private provision from the desired cover, then shows the
 * gap, a premium estimate, a traffic-light colour and a bar chart. setData binds the control to
 * the client's scenario and draws it once. After that, each edit handler stores its value in the
 * scenario and calls fillGUI, which recomputes the statutory pensions and redraws every figure.
 * The fields updating and firstStart are shared by fillGUI and the handlers: firstStart holds back
 * the combo's initial write-back, and updating blocks re-entry and stops the checkbox handler from
 * saving while values load. setData must run before any handler or refresh, because szenario is
 * assigned nowhere else.
 */
#region using

using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.SqlClient;
using Infragistics.Win.UltraWinChart;

using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using DrateMex.BIO.ApplicationFrames;
using DrateMex.BIO.ApplicationFrames.BiometrischeRisiken;
using DrateMex.BIO.Print;

using Common_Base;
using Common_Base_Calc.Types.Enums;

using Common_Core.Basisklassen;
using Common_Core.Module;
using Common_UI.ApplicationFrames;
using Infragistics.Win.UltraWinEditors;
using EvnoTo.Model.Einstellungen;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using ZaldeNor.GRV.Output;

#endregion

namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    /// <summary>
    /// Derives from UIBasisControl; the hosting screen calls setData once the client is known, and
    /// from then on the control refreshes itself through its own event handlers.
    /// </summary>
    public class Arbeitskraftabsicherung : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        /// <summary>
        /// Public, unlike most controls here; its click opens the existing-provision info text
        /// under the title Arbeitskraftabsicherung.
        /// </summary>
        public Common_UI.ButtonControls.InfoButton btnInfo;
        #region members
        /// <summary>
        /// Mirrors the reduced-earnings pension type: fillGUI sets it from the scenario and the
        /// combo handler sets it from the combo, but the pension branch in fillGUI reads the
        /// scenario, not this field.
        /// </summary>
        private EvnoTo.BIO.Types.Enum.Erwebsminderungsrente selectedErwerb;

        /// <summary>
        /// Assigned only in setData; fillGUI, the set methods and every edit handler read and write
        /// through it.
        /// </summary>
        private EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario szenario;
        /// <summary>
        /// True only while fillGUI is writing controls; fillGUI checks it to return early, and the
        /// checkbox handler checks it to skip saving.
        /// </summary>
        bool updating = false;
        /// <summary>
        /// True until the first fillGUI binds the combo's data source; after that, combo changes
        /// are written back to the scenario.
        /// </summary>
        bool firstStart = true;

        /// <summary>
        /// Annual amounts from the latest GRV calculation, overwritten on each fillGUI pass; the
        /// set methods pass them unchanged into the scenario's gap calculations, while fillGUI
        /// divides them by 12 for the monthly fields.
        /// </summary>
        decimal volleErwerbsminderungsrente;
        decimal teilweiseErwerbsminderungsrente;
        decimal rentenhoeheteilweiseBU;
        #endregion


        /// <summary>
        /// Builds the designer controls only; nothing is shown from the scenario until setData
        /// runs.
        /// </summary>
        public Arbeitskraftabsicherung()
        {
            InitializeComponent();

            this.registerKeyEventHandler(this);
            this.setVisualStyle();
        }

        #region data setzen

        /// <summary>
        /// Entry point: binds the control to the client's scenario, sets the income label and
        /// field, marks the term and draws the screen once.
        /// </summary>
        public void setData()
        {
            // The cast requires the client's current scenario to be a BIOSzenario; any other type
            // throws InvalidCastException here.
            this.szenario = (BIOSzenario)this.Kunde.getSzenario();
            
            // Only self-employed clients get the fixed "derzeitige ... p.M." text; everyone else
            // fills the designer's "{0}" placeholder. The format text is consumed after the first
            // call, so a second setData on the same instance keeps the earlier label.
            if (this.Kunde.getInteressent().getBerufsgruppe()== Berufsgruppe.SelbständigeR && this.Kunde.getInteressent().getBerufsgruppe() != null)
            {
                this.lblNettoarbeitseinkommen.Text = "derzeitige " + Common_Core.Module.ModulEinkommen.getTextNettoarbeitseinkommen(this.Kunde.getInteressent().getBerufsgruppe()) + " p.M.";
            }
            else
            {
                this.lblNettoarbeitseinkommen.Text = string.Format(this.lblNettoarbeitseinkommen.Text,
                Common_Core.Module.ModulEinkommen.getTextNettoarbeitseinkommen(this.Kunde.getInteressent().getBerufsgruppe()));
            }

            // Display only: the designer makes this field ReadOnly and wires no Validated handler,
            // so the monthly net income is never written back.
            this.neNettoArbeitseinkommen.Value = this.szenario.getArbeitskraftabsicherung().getNettoArbeitseinkommenMonat();
            // Marks the basic-abilities term as adjusted before the first refresh computes
            // premiums.
            szenario.setLaufzeitAngepasst("GFV");

            // This first refresh also binds the combo, because firstStart is still true.
            this.fillGUI();
        }

        #endregion

        #region fillGUI

        /// <summary>
        /// Called by setData and by every handler after a value has been stored; it rebuilds the
        /// statutory pensions, demand inputs, the three columns, the chart and the settings
        /// checkboxes in that order.
        /// </summary>
        public override void fillGUI()
        {
            // 03.02.2012 Not called if already initialized
            if (firstStart == true)
            {
                // The combo's ValueChanged handler reads firstStart to decide whether a selection
                // is a user change; binding the data source fires it while firstStart is still
                // true, so the scenario is not marked dirty by the initial fill.
                this.cbErwerbsminderung.DataSource = Enum.GetValues(typeof(Erwebsminderungsrente));
                // Cleared right after binding, so every later combo change goes through the
                // write-back branch of the combo handler.
                firstStart = false;
            }

            if (updating) { return; }
            // The guard stops re-entry: writing control values below (Checked, Value) raises
            // CheckedChanged/ValueChanged handlers that call fillGUI again. Any early return added
            // after this line must reset updating, or every later refresh is silently skipped.
            updating = true;

            // The statutory pensions are recomputed on every refresh so changes from the GRV
            // dialog or settings show up at once.
            ZaldeNor.GRV.Input.IInputGRV inputGRV = new InputGRV(Kunde, VIPA.Kunde);
            // The GRV input is built from the application's client and VIPA.Kunde; only the three
            // reduced-earnings amounts of the output are used here.
            ZaldeNor.GRV.Output.IOutputGRV outputGRV = new GRVService(inputGRV).getOutputGRV();

            // These are kept in fields rather than locals because setBUS, setGFV and setEU read
            // them.
            volleErwerbsminderungsrente = outputGRV.getVolleErwerbsminderungsrente();
            teilweiseErwerbsminderungsrente = outputGRV.getTeilweiseErwerbsminderungsrente();
            rentenhoeheteilweiseBU = outputGRV.getRentenhoeheteilweiseBU();


            // Erwerbsminderung auslesen
            this.neBedarfProzentArbeitskraftabsicherung.Value = this.szenario.getArbeitskraftabsicherung().getBedarfProzentArbeitskraftabsicherung();
            // Both demand values are loaded whatever mode is active; the mode only decides which
            // of the two fields is editable.
            this.neGewuenschteArbeitskraftabsicherung.Value = this.szenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
            // Setting rdbProzent raises its CheckedChanged handler, which stores the same flag and
            // calls fillGUI; that nested call returns at once because updating is true.
            this.rdbProzent.Checked = this.szenario.getArbeitskraftabsicherung().isVorgabeAbsicherungsbedarfArbeitskraftInProzent();
            this.rdbEuro.Checked = !this.szenario.getArbeitskraftabsicherung().isVorgabeAbsicherungsbedarfArbeitskraftInProzent();
            // In percent mode the percent field is editable and the euro field locked; in euro
            // mode it is the reverse. Example: flag true gives the percent field ReadOnly false
            // and the euro field ReadOnly true.
            this.SetReadOnlyTabStop(this.neBedarfProzentArbeitskraftabsicherung, !this.szenario.getArbeitskraftabsicherung().isVorgabeAbsicherungsbedarfArbeitskraftInProzent());
            this.SetReadOnlyTabStop(this.neGewuenschteArbeitskraftabsicherung, this.szenario.getArbeitskraftabsicherung().isVorgabeAbsicherungsbedarfArbeitskraftInProzent());
  
            this.selectedErwerb = this.szenario.getArbeitskraftabsicherung().getErwerbsminderungsArt();
            // The combo holds the enum values from Enum.GetValues, so the scenario's value selects
            // the matching entry directly.
            this.cbErwerbsminderung.Value = this.selectedErwerb;

            // The GRV output is annual; dividing by 12 gives the monthly figure the "p.M." fields
            // show. Example: 14,400 per year becomes 1,200 per month. The occupational-disability
            // column always uses the partial-BU amount, regardless of the combo selection.
            decimal gesetzlErwerbsminRenteMonat = rentenhoeheteilweiseBU / 12;
            // This is the monthly pension for the basic-abilities and incapacity columns, picked
            // by the stored type. Example: a full pension of 18,000 per year gives 1,500, and a
            // partial pension of 9,000 gives 750.
            decimal erwerbsminRenteMonat;
            // Reads the type from the scenario, not from selectedErwerb, so the branch follows
            // what was last stored; on the first call the two agree because the combo was just set
            // from the scenario.
            if (((BIOSzenario)this.Kunde.getSzenario()).getArbeitskraftabsicherung().getErwerbsminderungsArt() == Erwebsminderungsrente.volle)
            {
                erwerbsminRenteMonat = volleErwerbsminderungsrente / 12;
            }
            else
            {
                erwerbsminRenteMonat = teilweiseErwerbsminderungsrente / 12;
            }

            // The BU column receives the partial-BU monthly amount; the other two columns receive
            // the selected reduced-earnings amount.
            this.setBUS(gesetzlErwerbsminRenteMonat);
            // When the setting is off, the basic-abilities column shows zero statutory pension
            // instead of the selected reduced-earnings pension.
            if (this.szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsminderungsrente)
            {
                this.setGFV(erwerbsminRenteMonat);
            }
            else
            {
                this.setGFV(0);
            }
            // The incapacity column always gets the selected pension, whatever the basic-abilities
            // setting says.
            this.setEU(erwerbsminRenteMonat);

            // A fresh table is built on each pass, so no rows carry over from earlier refreshes.
            DataTable dt = new DataTable();
            dt.Columns.Add("Bez", typeof(string));
            dt.Columns.Add("gesetzliche Erwerbsminderungsrente", typeof(decimal));
            dt.Columns.Add("private Vorsorge", typeof(decimal));
            dt.Columns.Add("Versorgungslücke", typeof(decimal));

            // Sums are read back from the controls just filled by setBUS/setGFV/setEU, so those
            // calls must run before the table is built. Example: BU 500 + GFV 200 gives a
            // private-provision bar of 700.
            decimal bus = this.neBUS_BestBUS_Vorsorge.Value + this.neBUS_BestGFV_Vorsorge.Value;
            // The incapacity bar adds all three existing provisions, while the BU bar adds only
            // two, because the BU column has no existing-incapacity field. Example: BU 400 + GFV
            // 100 + EU 300 gives 800.
            decimal eu = this.neEU_BestBUS_Vorsorge.Value + this.neEU_BestGFV_Vorsorge.Value + this.neEU_BestEU_Vorsorge.Value;
            // The same three provisions are summed as for incapacity, but read from the
            // basic-abilities column's own fields, which come from the GFV term.
            decimal gfv = this.neGFV_BestBUS_Vorsorge.Value + this.neGFV_BestEU_Vorsorge.Value + this.neGFV_BestGFV_Vorsorge.Value;

            // Row order and the column names define the chart's categories and series passed to
            // chartBUEUGF.
            dt.Rows.Add("Berufsunfähigkeit", this.neBUS_GesetzlErwerbsminRente.Value, bus, this.neBUS_VersLuecke.Value);
            dt.Rows.Add("Grundfähigkeit", this.neGFV_GesetzlErwerbsminRente.Value, gfv, this.neGFV_VersLuecke.Value);
            dt.Rows.Add("Erwerbsunfähigkeit", this.neEU_GesetzlErwerbsminRente.Value, eu, this.neEU_VersLuecke.Value);

            // The chart returned by the factory is stored back in the field, so the next refresh
            // passes in whatever the factory returned this time.
            this.chart = ChartFactory.chartBUEUGF(this.chart, dt, false, false);

            // Checkbox states are written after the chart while updating is still true, so their
            // CheckedChanged handler does nothing and no settings are saved back.
            this.chkBU_GFV.Checked = this.szenario.getArbeitskraftabsicherungEinstellungen().Bu_GFV;
            this.chkEWB_GFV.Checked = this.szenario.getArbeitskraftabsicherungEinstellungen().Ewb_GFV;
            this.chkVerlustGFV_Berufsunfaehigkeitsrente.Checked = this.szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Berufsunfaehigkeitsrente;
            this.chkVerlustGFV_Erwerbsminderungsrente.Checked = this.szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsminderungsrente;
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.Checked = this.szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsunfaehigkeitsrente;

            // Reset only here, at the end; an exception above leaves updating true and blocks all
            // further refreshes of this screen.
            this.updating = false;
        }

        /// <summary>
        /// Fills the occupational-disability column. The argument is only the monthly statutory
        /// amount shown here; the gap itself uses the annual fields.
        /// </summary>
        private void setBUS(decimal gesetzlErwerbsminRente)
        {
            // The same desired amount is repeated in all three columns.
            this.neGewuenschteArbeitskraftabsicherungBUS.Value = this.szenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
            this.neBUS_GesetzlErwerbsminRente.Value = gesetzlErwerbsminRente;
            // The existing BU provision is editable here, and its Validated handler stores it in
            // the BU term.
            this.neBUS_BestBUS_Vorsorge.Value = this.szenario.getBUS().getBestehendeAbsicherung();
            this.neBUS_BestGFV_Vorsorge.Value = this.szenario.getBUS().getBestehendeAbsicherungGFV();
            // The gap is computed by the scenario from all three statutory annual amounts, not
            // from the monthly figure shown above it.
            this.neBUS_VersLuecke.Value = this.szenario.getBUS().getOffeneAbsicherungCL(this.volleErwerbsminderungsrente, this.teilweiseErwerbsminderungsrente, this.rentenhoeheteilweiseBU);

            // Index 3 of the suitability list is the BU traffic light; when it is green no premium
            // estimate is shown.
            Ampel ampel = this.szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3);
            // Any value other than green shows the premium field.
            if (ampel == Ampel.Gruen)
            {
                // Hidden, but its Value is not reset, so it keeps the last premium computed.
                this.cBeitragBUpm.Visible = false;
            }
            else
            {
                // Starts from the displayed gap; a gap below the minimum, including zero, is
                // raised to the minimum benefit.
                decimal leistung = this.neBUS_VersLuecke.Value;
                // The premium is quoted for the gap clamped into the product's allowed benefit
                // range. Example: min 300, max 3,000, gap 120 gives a premium for 300.
                if (leistung < this.szenario.getBUS().getMinLeistung()) { leistung = this.szenario.getBUS().getMinLeistung(); }
                // Checked after the minimum, so it caps high gaps. Example: min 300, max 3,000,
                // gap 5,000 gives a premium for 3,000.
                if (leistung > this.szenario.getBUS().getMaxLeistung()) { leistung = this.szenario.getBUS().getMaxLeistung(); }
                // The premium is computed from the clamped benefit, not from the gap shown above
                // it.
                this.cBeitragBUpm.Value = this.szenario.getBUS().berechneBeitrag(leistung);
                this.cBeitragBUpm.Visible = true;
            }
            // The colour is set whether or not the premium is shown.
            this.vfBUS.setLegendenFarbe(ampel);
            // Existing cross-cover fields become editable only when the scenario allows adjusting
            // provision.
            this.SetReadOnlyTabStop(this.neBUS_BestGFV_Vorsorge, !this.szenario.getArbeitskraftabsicherung().isVersorgungAnpassen());
        }

        /// <summary>
        /// Fills the basic-abilities column the way setBUS does, but with three existing provisions
        /// and no green-light branch. Its argument is zero when the setting checked in fillGUI is
        /// off.
        /// </summary>
        private void setGFV(decimal gesetzlErwerbsminRente)
        {
            this.neGewuenschteArbeitskraftabsicherungGFV.Value = this.szenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
            this.neGFV_GesetzlErwerbsminRente.Value = gesetzlErwerbsminRente;
            // Existing BU provision as the basic-abilities term holds it, read from the GFV object
            // rather than from the BU term used in the BU column.
            this.neGFV_BestBUS_Vorsorge.Value = this.szenario.getGFV().getBestehendeAbsicherungBU();
            // This is the only editable provision in the column; its handler stores the value in
            // the GFV term.
            this.neGFV_BestGFV_Vorsorge.Value = this.szenario.getGFV().getBestehendeAbsicherung();
            this.neGFV_BestEU_Vorsorge.Value = this.szenario.getGFV().getBestehendeAbsicherungEU();
            // The gap is computed from all three annual statutory amounts, as in the BU column.
            this.neGFV_VersLuecke.Value = this.szenario.getGFV().getOffeneAbsicherungCL(this.volleErwerbsminderungsrente, this.teilweiseErwerbsminderungsrente, this.rentenhoeheteilweiseBU);

            // Same clamp as for BU. Example: min 200, max 2,500, gap 2,800 gives a premium for
            // 2,500.
            decimal leistung = this.neGFV_VersLuecke.Value;
            if (leistung < this.szenario.getGFV().getMinLeistung()) { leistung = this.szenario.getGFV().getMinLeistung(); }
            if (leistung > this.szenario.getGFV().getMaxLeistung()) { leistung = this.szenario.getGFV().getMaxLeistung(); }
            // Set on every pass, so a premium is shown even for a zero gap; it is then quoted for
            // the minimum benefit.
            this.cBeitragGFpm.Value = this.szenario.getGFV().berechneBeitrag(leistung);

            // Index 2 of the suitability list colours the basic-abilities column; unlike BU, its
            // premium is always shown.
            this.vfGFV.setLegendenFarbe(this.szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2));
            // Cross-cover fields are unlocked only when the scenario allows adjusting provision;
            // the column's own field stays editable.
            this.SetReadOnlyTabStop(this.neGFV_BestBUS_Vorsorge, !this.szenario.getArbeitskraftabsicherung().isVersorgungAnpassen());
            this.SetReadOnlyTabStop(this.neGFV_BestEU_Vorsorge, !this.szenario.getArbeitskraftabsicherung().isVersorgungAnpassen());
        }

        /// <summary>
        /// Fills the earning-incapacity column; unlike the other two, it has no premium field.
        /// </summary>
        private void setEU(decimal gesetzlErwerbsminRente)
        {
            this.neGewuenschteArbeitskraftabsicherungEU.Value = this.szenario.getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
            this.neEU_GesetzlErwerbsminRente.Value = gesetzlErwerbsminRente;
            // Reads the BU term's existing provision, the same value as the BU column's own field,
            // so an edit there shows up here after the refresh.
            this.neEU_BestBUS_Vorsorge.Value = this.szenario.getBUS().getBestehendeAbsicherung();
            // The basic-abilities provision for this column comes from the incapacity term, not
            // from the GFV term.
            this.neEU_BestGFV_Vorsorge.Value = this.szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherungGFV();
            this.neEU_BestEU_Vorsorge.Value = this.szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherung();
            // The incapacity gap uses only the full and partial reduced-earnings pensions, not the
            // partial-BU amount.
            this.neEU_VersLuecke.Value = this.szenario.getErwerbsunfaehigkeit().getOffeneAbsicherungCL(this.volleErwerbsminderungsrente, this.teilweiseErwerbsminderungsrente);

            // Index 7 of the suitability list colours the incapacity column.
            this.vfEU.setLegendenFarbe(this.szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(7));
            this.SetReadOnlyTabStop(this.neEU_BestBUS_Vorsorge, !this.szenario.getArbeitskraftabsicherung().isVersorgungAnpassen());
            this.SetReadOnlyTabStop(this.neEU_BestGFV_Vorsorge, !this.szenario.getArbeitskraftabsicherung().isVersorgungAnpassen());
        }

        /// <summary>
        /// Exact type match: subclasses of CurrencyInput or PercentageInput, or any other control,
        /// are left unchanged. TabStop follows ReadOnly so the tab order skips locked fields.
        /// </summary>
        private void SetReadOnlyTabStop(object numericEdit, bool readOnly)
        {
            // Example: a CurrencyInput passed with readOnly true becomes read-only and leaves the
            // tab order; the PercentageInput check below does not match it.
            if(numericEdit.GetType() == typeof(Common_UI.Components.Input.CurrencyInput ))
            {
                ((Common_UI.Components.Input.CurrencyInput)numericEdit).ReadOnly = readOnly;
                ((Common_UI.Components.Input.CurrencyInput)numericEdit).TabStop = !readOnly;
            }

            // neBedarfProzentArbeitskraftabsicherung is the only PercentageInput on this control.
            if(numericEdit.GetType() == typeof(Common_UI.Components.Input.PercentageInput ))
            {
                ((Common_UI.Components.Input.PercentageInput)numericEdit).ReadOnly = readOnly;
                ((Common_UI.Components.Input.PercentageInput)numericEdit).TabStop = !readOnly;
            }
        }

        #endregion fillGUI


        #region events

        /// <summary>
        /// Opens the GRV entry dialog for the client; both calcBU and calcButton2 are wired to it.
        /// </summary>
        private void calcBU_Click(object sender, System.EventArgs e)
        {
            // Statutory pensions are filled only for the dialog when missing; on cancel they are
            // removed again so an aborted entry leaves the client's data as before.
            bool cbAlreadyFilled = Kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.Kunde);

            // The fill happens before the dialog opens, so the dialog sees the filled pensions.
            if (!cbAlreadyFilled) { Kunde.getVersorgungssituation().fillGesetzlicheRenten(VIPA.Kunde); }
            if (new ErfassungGRV(VIPA.Kunde, false).ShowDialog(this) == DialogResult.Cancel)
            {
                if (!cbAlreadyFilled) { Kunde.getVersorgungssituation().removeGesetzlicheRenten(VIPA.Kunde); }
            }

            // Refreshes after either dialog result; the new GRV calculation in fillGUI picks up
            // whatever the dialog stored.
            fillGUI();
        }

        /// <summary>
        /// Wired to the combo's ValueChanged event, despite its name.
        /// </summary>
        private void cbErwerbsminderung_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            this.selectedErwerb = (Erwebsminderungsrente)this.cbErwerbsminderung.Value;
            // Only user selections write back to the scenario; the value set during the first fill
            // merely mirrors what the scenario already holds.
            if (this.firstStart == false)
            {
                this.szenario.getArbeitskraftabsicherung().setErwerbsminderungsArt((Erwebsminderungsrente)this.cbErwerbsminderung.Value);
                // Only the gap summary is marked dirty here, not the GFV term, unlike in the
                // settings checkbox handler.
                this.szenario.getAbwuenscheLuecke().setDirty(true);
            }
            // When this handler is raised during a fill, this call returns at once because
            // updating is set.
            this.fillGUI();
        }

        /// <summary>
        /// Shows the occupational-disability text only (true, false); both ibBU and infoButton4 are
        /// wired to it.
        /// </summary>
        private void ibDetail_Click(object sender, System.EventArgs e)
        {
            Berufserwerbsunfaehigkeit b = new Berufserwerbsunfaehigkeit(true, false);
            b.ShowDialog();
        }


        private void ibGFV_Click(object sender, System.EventArgs e)
        {
            Grundfaehigkeit g = new Grundfaehigkeit();
            g.ShowDialog();
        }

        /// <summary>
        /// Both ibGesetzlich and infoButton3 are wired to it; the info text is looked up by the
        /// InfoID name.
        /// </summary>
        private void ibGesetzlich_Click(object sender, System.EventArgs e)
        {
            this.openInfoBox(InfoID.InfoBioArbeitskraftabsicherungGesetzlicheErwerbsminderungsrente.ToString(), "gesetzliche Erwerbsminderungsrente", "gesetzliche Erwerbsminderungsrente");
        }

        /// <summary>
        /// (false, true) selects the earning-incapacity text and title.
        /// </summary>
        private void ibEU_Click(object sender, System.EventArgs e)
        {
            Berufserwerbsunfaehigkeit b = new Berufserwerbsunfaehigkeit(false, true);
            b.ShowDialog();
        }

        /// <summary>
        /// Stores the typed amount in the BU term, then redraws, so the gap, premium, colour and
        /// the incapacity column's copy of this value all update.
        /// </summary>
        private void neBUS_BestBUS_Vorsorge_Validated(object sender, System.EventArgs e)
        {
            decimal value = this.neBUS_BestBUS_Vorsorge.Value;
            this.szenario.getBUS().setBestehendeAbsicherung(value);
            this.fillGUI();
        }

        /// <summary>
        /// Stores the amount in the GFV term; the redraw then updates the GFV gap and premium and
        /// the basic-abilities bar.
        /// </summary>
        private void neGFV_BestGFV_Vorsorge_Validated(object sender, System.EventArgs e)
        {
            decimal value = this.neGFV_BestGFV_Vorsorge.Value;
            this.szenario.getGFV().setBestehendeAbsicherung(value);
            this.fillGUI();
        }

        /// <summary>
        /// Stores the amount in the incapacity term; the redraw updates the incapacity gap and bar.
        /// </summary>
        private void neEU_BestEU_Vorsorge_Validated(object sender, System.EventArgs e)
        {
            decimal value = this.neEU_BestEU_Vorsorge.Value;
            this.szenario.getErwerbsunfaehigkeit().setBestehendeAbsicherung(value);
            this.fillGUI();
        }

        /// <summary>
        /// These fields have no setter; the handlers only refresh, so anything typed is replaced by
        /// the scenario value on redraw.
        /// </summary>
        private void neEU_BestBUS_Vorsorge_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }

        private void neGFV_BestBUS_Vorsorge_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }

        private void neGFV_BestEU_Vorsorge_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }

        private void neBUS_BestGFV_Vorsorge_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }

        private void neEU_BestGFV_Vorsorge_Validated(object sender, System.EventArgs e)
        {
            this.fillGUI();
        }

        /// <summary>
        /// Stores the percentage; fillGUI then reloads both demand fields, so the euro amount shown
        /// afterwards is whatever the scenario returns for it.
        /// </summary>
        private void neBedarfProzentArbeitskraftabsicherung_Validated(object sender, System.EventArgs e)
        {
            this.szenario.getArbeitskraftabsicherung().setBedarfProzentArbeitskraftabsicherung((decimal)this.neBedarfProzentArbeitskraftabsicherung.Value);
            this.fillGUI();
        }
        /// <summary>
        /// Stores the euro amount; the redraw copies it into all three column headers and
        /// recomputes every gap.
        /// </summary>
        private void neGewuenschteArbeitskraftabsicherung_Validated(object sender, System.EventArgs e)
        {
            this.szenario.getArbeitskraftabsicherung().setGewuenschteArbeitskraftabsicherung(this.neGewuenschteArbeitskraftabsicherung.Value);
            this.fillGUI();
        }
        private void infoAbsicherungsbedarf_Click(object sender, System.EventArgs e)
        {
            openInfoBox(InfoID.RBBAbsicherungsbedarfArbeitskraft.ToString(), "Absicherungsbedarf Arbeitskraft", "Absicherungsbedarf Arbeitskraft");
        }

        /// <summary>
        /// Only rdbProzent is wired; rdbEuro changes state through the shared radio group, so one
        /// handler covers both choices.
        /// </summary>
        private void rdbProzent_CheckedChanged(object sender, System.EventArgs e)
        {
            // The mode is stored before the refresh so that fillGUI sets the ReadOnly states from
            // the new mode.
            this.szenario.getArbeitskraftabsicherung().setVorgabeAbsicherungsbedarfArbeitskraftInProzent(this.rdbProzent.Checked);
            this.fillGUI();
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            this.openInfoBox(InfoID.InfoBioArbeitskraftabsicherungBestehendeVersorgung.ToString(), "Berücksichtigung bestehender Versorgung", "Berücksichtigung bestehender Versorgung");
        }

        /// <summary>
        /// Opens the same InfoID as the existing-provision info, under a different title.
        /// </summary>
        private void btnInfo_Click(object sender, EventArgs e)
        {
            this.openInfoBox(InfoID.InfoBioArbeitskraftabsicherungBestehendeVersorgung.ToString(), "Arbeitskraftabsicherung", "Info Arbeitskraftabsicherung");
        }

        /// <summary>
        /// Shared by all five settings checkboxes; it saves all five states each time, not only the
        /// one that changed.
        /// </summary>
        private void chkArbeitskraftabsicherungEinstellungen_CheckedChanged(object sender, EventArgs e)
        {
            // Skipped while fillGUI is writing the checkboxes, so loading state does not save
            // settings or mark data dirty.
            if (!updating)
            {
                ArbeitskraftabsicherungEinstellungen ae = this.szenario.getArbeitskraftabsicherungEinstellungen();
                ae.Bu_GFV = this.chkBU_GFV.Checked;
                ae.Ewb_GFV = this.chkEWB_GFV.Checked;
                ae.VerlustGFV_Berufsunfaehigkeitsrente = this.chkVerlustGFV_Berufsunfaehigkeitsrente.Checked;
                ae.VerlustGFV_Erwerbsminderungsrente = this.chkVerlustGFV_Erwerbsminderungsrente.Checked;
                ae.VerlustGFV_Erwerbsunfaehigkeitsrente = this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.Checked;
                // Both the basic-abilities term and the gap summary are marked dirty, since these
                // settings affect the GFV calculation and the suitability lights.
                this.szenario.getGFV().setDirty(true);
                this.szenario.getAbwuenscheLuecke().setDirty(true);

                // The refresh applies the new settings, for example the basic-abilities statutory
                // pension switching between the selected amount and zero.
                this.fillGUI();
            }

        }

        private void infoButtonBU_Click(object sender, EventArgs e)
        {
            openInfoBox(InfoID.InfoBioArbeitskraftabsicherungPrivateBerufsunfaehigkeitsrente.ToString(), "private Berufsunfähigkeitsrente", "private Berufsunfähigkeitsrente");
        }

        private void infoButtonGFV_Click(object sender, EventArgs e)
        {
            openInfoBox(InfoID.InfoBioArbeitskraftabsicherungPrivateGrundfaehigkeitsrente.ToString(), "private Grundfähigkeitsrente", "private Grundfähigkeitsrente");
        }

        private void infoButtonErwerbsunfaehigkeit_Click(object sender, EventArgs e)
        {
            openInfoBox(InfoID.InfoBioArbeitskraftabsicherungPrivateErwerbsunfaehigkeitsrente.ToString(), "private Erwerbsunfähigkeitsrente", "private Erwerbsunfähigkeitsrente");
        }
        #endregion
        #region Dispose

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so it stays null and only the base
            // disposal runs.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Code generated by the Windows Form Designer

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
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
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente = new System.Windows.Forms.CheckBox();
            this.chkEWB_GFV = new System.Windows.Forms.CheckBox();
            this.chkBU_GFV = new System.Windows.Forms.CheckBox();
            this.chkVerlustGFV_Berufsunfaehigkeitsrente = new System.Windows.Forms.CheckBox();
            this.chkVerlustGFV_Erwerbsminderungsrente = new System.Windows.Forms.CheckBox();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.Label16 = new Infragistics.Win.Misc.UltraLabel();
            this.vfEU = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.vfGFV = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.vfBUS = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.infoAbsicherungsbedarf = new Common_UI.ButtonControls.InfoButton();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbProzent = new System.Windows.Forms.RadioButton();
            this.rdbEuro = new System.Windows.Forms.RadioButton();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.neGewuenschteArbeitskraftabsicherung = new Common_UI.Components.Input.CurrencyInput();
            this.neBedarfProzentArbeitskraftabsicherung = new Common_UI.Components.Input.PercentageInput();
            this.neNettoArbeitseinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.lblNettoarbeitseinkommen = new Infragistics.Win.Misc.UltraLabel();
            this.neBUS_BestGFV_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_BestGFV_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.ibEU = new Common_UI.ButtonControls.InfoButton();
            this.neBUS_BestBUS_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neBUS_VersLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteArbeitskraftabsicherungEU = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_GesetzlErwerbsminRente = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_BestBUS_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_VersLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.neEU_BestEU_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.ibGesetzlich = new Common_UI.ButtonControls.InfoButton();
            this.neBUS_GesetzlErwerbsminRente = new Common_UI.Components.Input.CurrencyInput();
            this.calcBU = new Common_UI.ButtonControls.CalcButton();
            this.neGewuenschteArbeitskraftabsicherungBUS = new Common_UI.Components.Input.CurrencyInput();
            this.ibBU = new Common_UI.ButtonControls.InfoButton();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.ibGF = new Common_UI.ButtonControls.InfoButton();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.neGFV_BestGFV_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neBUBestGrund = new Infragistics.Win.Misc.UltraLabel();
            this.cbErwerbsminderung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlLinie = new Infragistics.Win.Misc.UltraPanel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.infoButton4 = new Common_UI.ButtonControls.InfoButton();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.infoButton3 = new Common_UI.ButtonControls.InfoButton();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.calcButton2 = new Common_UI.ButtonControls.CalcButton();
            this.neGFV_VersLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neGFV_BestBUS_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neGFV_BestEU_Vorsorge = new Common_UI.Components.Input.CurrencyInput();
            this.neGFV_GesetzlErwerbsminRente = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteArbeitskraftabsicherungGFV = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.lblNettoeinkommen = new Infragistics.Win.Misc.UltraLabel();
            this.chart = new Infragistics.Win.UltraWinChart.UltraChart();
            this.infoButtonErwerbsunfaehigkeit = new Common_UI.ButtonControls.InfoButton();
            this.infoButtonGFV = new Common_UI.ButtonControls.InfoButton();
            this.infoButtonBU = new Common_UI.ButtonControls.InfoButton();
            this.cBeitragBUpm = new Common_UI.Components.Input.CurrencyInput();
            this.cBeitragGFpm = new Common_UI.Components.Input.CurrencyInput();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBedarfProzentArbeitskraftabsicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoArbeitseinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_BestGFV_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestGFV_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_BestBUS_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_VersLuecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungEU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_GesetzlErwerbsminRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestBUS_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_VersLuecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestEU_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_GesetzlErwerbsminRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungBUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestGFV_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErwerbsminderung)).BeginInit();
            this.pnlLinie.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_VersLuecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestBUS_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestEU_Vorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_GesetzlErwerbsminRente)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungGFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cBeitragBUpm)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cBeitragGFpm)).BeginInit();
            this.SuspendLayout();
            // 
            // chkVerlustGFV_Erwerbsunfaehigkeitsrente
            // 
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.AutoSize = true;
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.Location = new System.Drawing.Point(546, 252);
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.Name = "chkVerlustGFV_Erwerbsunfaehigkeitsrente";
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.Size = new System.Drawing.Size(15, 14);
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.TabIndex = 466;
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.UseVisualStyleBackColor = true;
            this.chkVerlustGFV_Erwerbsunfaehigkeitsrente.CheckedChanged += new System.EventHandler(this.chkArbeitskraftabsicherungEinstellungen_CheckedChanged);
            // 
            // chkEWB_GFV
            // 
            this.chkEWB_GFV.AutoSize = true;
            this.chkEWB_GFV.Location = new System.Drawing.Point(671, 228);
            this.chkEWB_GFV.Name = "chkEWB_GFV";
            this.chkEWB_GFV.Size = new System.Drawing.Size(15, 14);
            this.chkEWB_GFV.TabIndex = 465;
            this.chkEWB_GFV.UseVisualStyleBackColor = true;
            this.chkEWB_GFV.CheckedChanged += new System.EventHandler(this.chkArbeitskraftabsicherungEinstellungen_CheckedChanged);
            // 
            // chkBU_GFV
            // 
            this.chkBU_GFV.AutoSize = true;
            this.chkBU_GFV.Location = new System.Drawing.Point(420, 227);
            this.chkBU_GFV.Name = "chkBU_GFV";
            this.chkBU_GFV.Size = new System.Drawing.Size(15, 14);
            this.chkBU_GFV.TabIndex = 464;
            this.chkBU_GFV.UseVisualStyleBackColor = true;
            this.chkBU_GFV.CheckedChanged += new System.EventHandler(this.chkArbeitskraftabsicherungEinstellungen_CheckedChanged);
            // 
            // chkVerlustGFV_Berufsunfaehigkeitsrente
            // 
            this.chkVerlustGFV_Berufsunfaehigkeitsrente.AutoSize = true;
            this.chkVerlustGFV_Berufsunfaehigkeitsrente.Location = new System.Drawing.Point(546, 202);
            this.chkVerlustGFV_Berufsunfaehigkeitsrente.Name = "chkVerlustGFV_Berufsunfaehigkeitsrente";
            this.chkVerlustGFV_Berufsunfaehigkeitsrente.Size = new System.Drawing.Size(15, 14);
            this.chkVerlustGFV_Berufsunfaehigkeitsrente.TabIndex = 463;
            this.chkVerlustGFV_Berufsunfaehigkeitsrente.UseVisualStyleBackColor = true;
            this.chkVerlustGFV_Berufsunfaehigkeitsrente.CheckedChanged += new System.EventHandler(this.chkArbeitskraftabsicherungEinstellungen_CheckedChanged);
            // 
            // chkVerlustGFV_Erwerbsminderungsrente
            // 
            this.chkVerlustGFV_Erwerbsminderungsrente.AutoSize = true;
            this.chkVerlustGFV_Erwerbsminderungsrente.Location = new System.Drawing.Point(546, 175);
            this.chkVerlustGFV_Erwerbsminderungsrente.Name = "chkVerlustGFV_Erwerbsminderungsrente";
            this.chkVerlustGFV_Erwerbsminderungsrente.Size = new System.Drawing.Size(15, 14);
            this.chkVerlustGFV_Erwerbsminderungsrente.TabIndex = 462;
            this.chkVerlustGFV_Erwerbsminderungsrente.UseVisualStyleBackColor = true;
            this.chkVerlustGFV_Erwerbsminderungsrente.CheckedChanged += new System.EventHandler(this.chkArbeitskraftabsicherungEinstellungen_CheckedChanged);
            // 
            // btnInfo
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Appearance = appearance1;
            this.btnInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(735, 331);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 461;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // Label16
            // 
            this.Label16.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.Label16.Location = new System.Drawing.Point(3, 332);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(779, 20);
            this.Label16.TabIndex = 460;
            this.Label16.Text = "Hinweis: Bei bestimmten Renten können Sie einstellen, ob diese für den Grad des A" +
                "rbeitskraftverlustes berücksichtigt werden sollen.";
            // 
            // vfEU
            // 
            this.vfEU.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfEU.Location = new System.Drawing.Point(671, 284);
            this.vfEU.Name = "vfEU";
            this.vfEU.Size = new System.Drawing.Size(16, 16);
            this.vfEU.TabIndex = 459;
            // 
            // vfGFV
            // 
            this.vfGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfGFV.Location = new System.Drawing.Point(545, 284);
            this.vfGFV.Name = "vfGFV";
            this.vfGFV.Size = new System.Drawing.Size(16, 16);
            this.vfGFV.TabIndex = 458;
            // 
            // vfBUS
            // 
            this.vfBUS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfBUS.Location = new System.Drawing.Point(419, 284);
            this.vfBUS.Name = "vfBUS";
            this.vfBUS.Size = new System.Drawing.Size(16, 16);
            this.vfBUS.TabIndex = 457;
            // 
            // infoAbsicherungsbedarf
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungsbedarf.Appearance = appearance2;
            this.infoAbsicherungsbedarf.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungsbedarf.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungsbedarf.Location = new System.Drawing.Point(411, 36);
            this.infoAbsicherungsbedarf.Name = "infoAbsicherungsbedarf";
            this.infoAbsicherungsbedarf.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungsbedarf.TabIndex = 440;
            this.infoAbsicherungsbedarf.TabStop = false;
            this.infoAbsicherungsbedarf.Tag = "infoButton";
            this.infoAbsicherungsbedarf.Click += new System.EventHandler(this.infoAbsicherungsbedarf_Click);
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbProzent);
            this.panel2.ClientArea.Controls.Add(this.rdbEuro);
            this.panel2.Location = new System.Drawing.Point(304, 36);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(108, 22);
            this.panel2.TabIndex = 439;
            // 
            // rdbProzent
            // 
            this.rdbProzent.Location = new System.Drawing.Point(0, 0);
            this.rdbProzent.Name = "rdbProzent";
            this.rdbProzent.Size = new System.Drawing.Size(51, 22);
            this.rdbProzent.TabIndex = 437;
            this.rdbProzent.Text = "in %";
            this.rdbProzent.CheckedChanged += new System.EventHandler(this.rdbProzent_CheckedChanged);
            // 
            // rdbEuro
            // 
            this.rdbEuro.Checked = true;
            this.rdbEuro.Location = new System.Drawing.Point(55, 0);
            this.rdbEuro.Name = "rdbEuro";
            this.rdbEuro.Size = new System.Drawing.Size(48, 22);
            this.rdbEuro.TabIndex = 438;
            this.rdbEuro.TabStop = true;
            this.rdbEuro.Text = "in €";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(6, 62);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(406, 22);
            this.label11.TabIndex = 436;
            this.label11.Text = "Ihre gewünschte Arbeitskraftabsicherung p.M.";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(6, 36);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(275, 22);
            this.label10.TabIndex = 435;
            this.label10.Text = "Absicherungsbedarf bei Verlust der Arbeitskraft";
            // 
            // neGewuenschteArbeitskraftabsicherung
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteArbeitskraftabsicherung.Appearance = appearance3;
            this.neGewuenschteArbeitskraftabsicherung.AutoSize = false;
            this.neGewuenschteArbeitskraftabsicherung.Location = new System.Drawing.Point(438, 62);
            this.neGewuenschteArbeitskraftabsicherung.MaskInput = "{currency:-9.2}";
            this.neGewuenschteArbeitskraftabsicherung.Name = "neGewuenschteArbeitskraftabsicherung";
            this.neGewuenschteArbeitskraftabsicherung.PromptChar = ' ';
            this.neGewuenschteArbeitskraftabsicherung.ReadOnly = true;
            this.neGewuenschteArbeitskraftabsicherung.Size = new System.Drawing.Size(98, 22);
            this.neGewuenschteArbeitskraftabsicherung.TabIndex = 2;
            this.neGewuenschteArbeitskraftabsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteArbeitskraftabsicherung.Validated += new System.EventHandler(this.neGewuenschteArbeitskraftabsicherung_Validated);
            // 
            // neBedarfProzentArbeitskraftabsicherung
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBedarfProzentArbeitskraftabsicherung.Appearance = appearance4;
            this.neBedarfProzentArbeitskraftabsicherung.AutoSize = false;
            this.neBedarfProzentArbeitskraftabsicherung.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neBedarfProzentArbeitskraftabsicherung.Location = new System.Drawing.Point(438, 36);
            this.neBedarfProzentArbeitskraftabsicherung.Margin = new System.Windows.Forms.Padding(0);
            this.neBedarfProzentArbeitskraftabsicherung.MaskInput = "nnnn.nn\\%";
            this.neBedarfProzentArbeitskraftabsicherung.MaxValue = new decimal(new int[] {
            1000,
            0,
            0,
            0});
            this.neBedarfProzentArbeitskraftabsicherung.Name = "neBedarfProzentArbeitskraftabsicherung";
            this.neBedarfProzentArbeitskraftabsicherung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neBedarfProzentArbeitskraftabsicherung.PromptChar = ' ';
            this.neBedarfProzentArbeitskraftabsicherung.Size = new System.Drawing.Size(98, 22);
            this.neBedarfProzentArbeitskraftabsicherung.TabIndex = 1;
            this.neBedarfProzentArbeitskraftabsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBedarfProzentArbeitskraftabsicherung.Validated += new System.EventHandler(this.neBedarfProzentArbeitskraftabsicherung_Validated);
            // 
            // neNettoArbeitseinkommen
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettoArbeitseinkommen.Appearance = appearance5;
            this.neNettoArbeitseinkommen.AutoSize = false;
            this.neNettoArbeitseinkommen.Location = new System.Drawing.Point(438, 10);
            this.neNettoArbeitseinkommen.MaskInput = "{currency:-9.2}";
            this.neNettoArbeitseinkommen.Name = "neNettoArbeitseinkommen";
            this.neNettoArbeitseinkommen.PromptChar = ' ';
            this.neNettoArbeitseinkommen.ReadOnly = true;
            this.neNettoArbeitseinkommen.Size = new System.Drawing.Size(98, 22);
            this.neNettoArbeitseinkommen.TabIndex = 432;
            this.neNettoArbeitseinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // lblNettoarbeitseinkommen
            // 
            this.lblNettoarbeitseinkommen.Location = new System.Drawing.Point(6, 10);
            this.lblNettoarbeitseinkommen.Name = "lblNettoarbeitseinkommen";
            this.lblNettoarbeitseinkommen.Size = new System.Drawing.Size(406, 22);
            this.lblNettoarbeitseinkommen.TabIndex = 431;
            this.lblNettoarbeitseinkommen.Text = "Ihr derzeitiges {0} p.M.";
            // 
            // neBUS_BestGFV_Vorsorge
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBUS_BestGFV_Vorsorge.Appearance = appearance6;
            this.neBUS_BestGFV_Vorsorge.AutoSize = false;
            this.neBUS_BestGFV_Vorsorge.Location = new System.Drawing.Point(438, 223);
            this.neBUS_BestGFV_Vorsorge.Name = "neBUS_BestGFV_Vorsorge";
            this.neBUS_BestGFV_Vorsorge.PromptChar = ' ';
            this.neBUS_BestGFV_Vorsorge.ReadOnly = true;
            this.neBUS_BestGFV_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neBUS_BestGFV_Vorsorge.TabIndex = 7;
            this.neBUS_BestGFV_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBUS_BestGFV_Vorsorge.TabStop = false;
            this.neBUS_BestGFV_Vorsorge.Validated += new System.EventHandler(this.neBUS_BestGFV_Vorsorge_Validated);
            // 
            // neEU_BestGFV_Vorsorge
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEU_BestGFV_Vorsorge.Appearance = appearance7;
            this.neEU_BestGFV_Vorsorge.AutoSize = false;
            this.neEU_BestGFV_Vorsorge.Location = new System.Drawing.Point(690, 223);
            this.neEU_BestGFV_Vorsorge.Name = "neEU_BestGFV_Vorsorge";
            this.neEU_BestGFV_Vorsorge.PromptChar = ' ';
            this.neEU_BestGFV_Vorsorge.ReadOnly = true;
            this.neEU_BestGFV_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neEU_BestGFV_Vorsorge.TabIndex = 9;
            this.neEU_BestGFV_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEU_BestGFV_Vorsorge.TabStop = false;
            this.neEU_BestGFV_Vorsorge.Validated += new System.EventHandler(this.neEU_BestGFV_Vorsorge_Validated);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(690, 99);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(98, 35);
            this.label5.TabIndex = 115;
            this.label5.Text = "teilweise / voll erwerbsunfähig";
            // 
            // ibEU
            // 
            appearance8.BackColor = System.Drawing.Color.Red;
            appearance8.ForeColor = System.Drawing.Color.Red;
            this.ibEU.Appearance = appearance8;
            this.ibEU.BackColorInternal = System.Drawing.Color.Red;
            this.ibEU.ForeColor = System.Drawing.Color.Red;
            this.ibEU.Location = new System.Drawing.Point(663, 105);
            this.ibEU.Name = "ibEU";
            this.ibEU.Size = new System.Drawing.Size(22, 22);
            this.ibEU.TabIndex = 396;
            this.ibEU.TabStop = false;
            this.ibEU.Tag = "infoButton";
            this.ibEU.Click += new System.EventHandler(this.ibEU_Click);
            // 
            // neBUS_BestBUS_Vorsorge
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBUS_BestBUS_Vorsorge.Appearance = appearance9;
            this.neBUS_BestBUS_Vorsorge.AutoSize = false;
            this.neBUS_BestBUS_Vorsorge.Location = new System.Drawing.Point(438, 197);
            this.neBUS_BestBUS_Vorsorge.Name = "neBUS_BestBUS_Vorsorge";
            this.neBUS_BestBUS_Vorsorge.PromptChar = ' ';
            this.neBUS_BestBUS_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neBUS_BestBUS_Vorsorge.TabIndex = 4;
            this.neBUS_BestBUS_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBUS_BestBUS_Vorsorge.Validated += new System.EventHandler(this.neBUS_BestBUS_Vorsorge_Validated);
            // 
            // neBUS_VersLuecke
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBUS_VersLuecke.Appearance = appearance10;
            this.neBUS_VersLuecke.AutoSize = false;
            this.neBUS_VersLuecke.Location = new System.Drawing.Point(438, 281);
            this.neBUS_VersLuecke.MaskInput = "{currency:-9.2}";
            this.neBUS_VersLuecke.Name = "neBUS_VersLuecke";
            this.neBUS_VersLuecke.PromptChar = ' ';
            this.neBUS_VersLuecke.ReadOnly = true;
            this.neBUS_VersLuecke.Size = new System.Drawing.Size(98, 22);
            this.neBUS_VersLuecke.TabIndex = 412;
            this.neBUS_VersLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBUS_VersLuecke.TabStop = false;
            // 
            // neGewuenschteArbeitskraftabsicherungEU
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteArbeitskraftabsicherungEU.Appearance = appearance11;
            this.neGewuenschteArbeitskraftabsicherungEU.AutoSize = false;
            this.neGewuenschteArbeitskraftabsicherungEU.Location = new System.Drawing.Point(690, 140);
            this.neGewuenschteArbeitskraftabsicherungEU.MaskInput = "{currency:-9.2}";
            this.neGewuenschteArbeitskraftabsicherungEU.Name = "neGewuenschteArbeitskraftabsicherungEU";
            this.neGewuenschteArbeitskraftabsicherungEU.PromptChar = ' ';
            this.neGewuenschteArbeitskraftabsicherungEU.ReadOnly = true;
            this.neGewuenschteArbeitskraftabsicherungEU.Size = new System.Drawing.Size(98, 22);
            this.neGewuenschteArbeitskraftabsicherungEU.TabIndex = 1;
            this.neGewuenschteArbeitskraftabsicherungEU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteArbeitskraftabsicherungEU.TabStop = false;
            // 
            // neEU_GesetzlErwerbsminRente
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEU_GesetzlErwerbsminRente.Appearance = appearance12;
            this.neEU_GesetzlErwerbsminRente.AutoSize = false;
            this.neEU_GesetzlErwerbsminRente.Location = new System.Drawing.Point(690, 169);
            this.neEU_GesetzlErwerbsminRente.Name = "neEU_GesetzlErwerbsminRente";
            this.neEU_GesetzlErwerbsminRente.PromptChar = ' ';
            this.neEU_GesetzlErwerbsminRente.ReadOnly = true;
            this.neEU_GesetzlErwerbsminRente.Size = new System.Drawing.Size(98, 22);
            this.neEU_GesetzlErwerbsminRente.TabIndex = 416;
            this.neEU_GesetzlErwerbsminRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEU_GesetzlErwerbsminRente.TabStop = false;
            // 
            // neEU_BestBUS_Vorsorge
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEU_BestBUS_Vorsorge.Appearance = appearance13;
            this.neEU_BestBUS_Vorsorge.AutoSize = false;
            this.neEU_BestBUS_Vorsorge.Location = new System.Drawing.Point(690, 197);
            this.neEU_BestBUS_Vorsorge.Name = "neEU_BestBUS_Vorsorge";
            this.neEU_BestBUS_Vorsorge.PromptChar = ' ';
            this.neEU_BestBUS_Vorsorge.ReadOnly = true;
            this.neEU_BestBUS_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neEU_BestBUS_Vorsorge.TabIndex = 6;
            this.neEU_BestBUS_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEU_BestBUS_Vorsorge.TabStop = false;
            this.neEU_BestBUS_Vorsorge.Validated += new System.EventHandler(this.neEU_BestBUS_Vorsorge_Validated);
            // 
            // neEU_VersLuecke
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEU_VersLuecke.Appearance = appearance14;
            this.neEU_VersLuecke.AutoSize = false;
            this.neEU_VersLuecke.Location = new System.Drawing.Point(690, 281);
            this.neEU_VersLuecke.MaskInput = "{currency:-9.2}";
            this.neEU_VersLuecke.Name = "neEU_VersLuecke";
            this.neEU_VersLuecke.PromptChar = ' ';
            this.neEU_VersLuecke.ReadOnly = true;
            this.neEU_VersLuecke.Size = new System.Drawing.Size(98, 22);
            this.neEU_VersLuecke.TabIndex = 418;
            this.neEU_VersLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEU_VersLuecke.TabStop = false;
            // 
            // neEU_BestEU_Vorsorge
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEU_BestEU_Vorsorge.Appearance = appearance15;
            this.neEU_BestEU_Vorsorge.AutoSize = false;
            this.neEU_BestEU_Vorsorge.Location = new System.Drawing.Point(690, 248);
            this.neEU_BestEU_Vorsorge.Name = "neEU_BestEU_Vorsorge";
            this.neEU_BestEU_Vorsorge.PromptChar = ' ';
            this.neEU_BestEU_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neEU_BestEU_Vorsorge.TabIndex = 11;
            this.neEU_BestEU_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neEU_BestEU_Vorsorge.Validated += new System.EventHandler(this.neEU_BestEU_Vorsorge_Validated);
            // 
            // ibGesetzlich
            // 
            appearance16.BackColor = System.Drawing.Color.Red;
            appearance16.ForeColor = System.Drawing.Color.Red;
            this.ibGesetzlich.Appearance = appearance16;
            this.ibGesetzlich.BackColorInternal = System.Drawing.Color.Red;
            this.ibGesetzlich.ForeColor = System.Drawing.Color.Red;
            this.ibGesetzlich.Location = new System.Drawing.Point(383, 169);
            this.ibGesetzlich.Name = "ibGesetzlich";
            this.ibGesetzlich.Size = new System.Drawing.Size(22, 22);
            this.ibGesetzlich.TabIndex = 420;
            this.ibGesetzlich.TabStop = false;
            this.ibGesetzlich.Tag = "infoButton";
            this.ibGesetzlich.Click += new System.EventHandler(this.ibGesetzlich_Click);
            // 
            // neBUS_GesetzlErwerbsminRente
            // 
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBUS_GesetzlErwerbsminRente.Appearance = appearance17;
            this.neBUS_GesetzlErwerbsminRente.AutoSize = false;
            this.neBUS_GesetzlErwerbsminRente.Location = new System.Drawing.Point(438, 170);
            this.neBUS_GesetzlErwerbsminRente.Name = "neBUS_GesetzlErwerbsminRente";
            this.neBUS_GesetzlErwerbsminRente.PromptChar = ' ';
            this.neBUS_GesetzlErwerbsminRente.ReadOnly = true;
            this.neBUS_GesetzlErwerbsminRente.Size = new System.Drawing.Size(98, 22);
            this.neBUS_GesetzlErwerbsminRente.TabIndex = 405;
            this.neBUS_GesetzlErwerbsminRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBUS_GesetzlErwerbsminRente.TabStop = false;
            // 
            // calcBU
            // 
            appearance18.BackColor = System.Drawing.Color.Blue;
            appearance18.ForeColor = System.Drawing.Color.Blue;
            this.calcBU.Appearance = appearance18;
            this.calcBU.BackColorInternal = System.Drawing.Color.Blue;
            this.calcBU.ForeColor = System.Drawing.Color.Blue;
            this.calcBU.Location = new System.Drawing.Point(411, 169);
            this.calcBU.Name = "calcBU";
            this.calcBU.Size = new System.Drawing.Size(22, 22);
            this.calcBU.TabIndex = 416;
            this.calcBU.TabStop = false;
            this.calcBU.Tag = "calcButton";
            this.calcBU.Click += new System.EventHandler(this.calcBU_Click);
            // 
            // neGewuenschteArbeitskraftabsicherungBUS
            // 
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteArbeitskraftabsicherungBUS.Appearance = appearance19;
            this.neGewuenschteArbeitskraftabsicherungBUS.AutoSize = false;
            this.neGewuenschteArbeitskraftabsicherungBUS.Location = new System.Drawing.Point(438, 142);
            this.neGewuenschteArbeitskraftabsicherungBUS.MaskInput = "{currency:-9.2}";
            this.neGewuenschteArbeitskraftabsicherungBUS.Name = "neGewuenschteArbeitskraftabsicherungBUS";
            this.neGewuenschteArbeitskraftabsicherungBUS.PromptChar = ' ';
            this.neGewuenschteArbeitskraftabsicherungBUS.ReadOnly = true;
            this.neGewuenschteArbeitskraftabsicherungBUS.Size = new System.Drawing.Size(98, 22);
            this.neGewuenschteArbeitskraftabsicherungBUS.TabIndex = 1;
            this.neGewuenschteArbeitskraftabsicherungBUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // ibBU
            // 
            appearance20.BackColor = System.Drawing.Color.Red;
            appearance20.ForeColor = System.Drawing.Color.Red;
            this.ibBU.Appearance = appearance20;
            this.ibBU.BackColorInternal = System.Drawing.Color.Red;
            this.ibBU.ForeColor = System.Drawing.Color.Red;
            this.ibBU.Location = new System.Drawing.Point(411, 105);
            this.ibBU.Name = "ibBU";
            this.ibBU.Size = new System.Drawing.Size(22, 22);
            this.ibBU.TabIndex = 397;
            this.ibBU.TabStop = false;
            this.ibBU.Tag = "infoButton";
            this.ibBU.Click += new System.EventHandler(this.ibDetail_Click);
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(438, 99);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(98, 35);
            this.label12.TabIndex = 88;
            this.label12.Text = "berufsunfähig";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(136, 168);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(244, 22);
            this.label8.TabIndex = 418;
            this.label8.Text = "gesetzliche Erwerbsminderungsrente p.M.";
            // 
            // ibGF
            // 
            appearance21.BackColor = System.Drawing.Color.Red;
            appearance21.ForeColor = System.Drawing.Color.Red;
            this.ibGF.Appearance = appearance21;
            this.ibGF.BackColorInternal = System.Drawing.Color.Red;
            this.ibGF.ForeColor = System.Drawing.Color.Red;
            this.ibGF.Location = new System.Drawing.Point(537, 105);
            this.ibGF.Name = "ibGF";
            this.ibGF.Size = new System.Drawing.Size(22, 22);
            this.ibGF.TabIndex = 398;
            this.ibGF.TabStop = false;
            this.ibGF.Tag = "infoButton";
            this.ibGF.Click += new System.EventHandler(this.ibGFV_Click);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(6, 168);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(41, 22);
            this.label7.TabIndex = 419;
            this.label7.Text = "abzgl.";
            // 
            // neGFV_BestGFV_Vorsorge
            // 
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGFV_BestGFV_Vorsorge.Appearance = appearance22;
            this.neGFV_BestGFV_Vorsorge.AutoSize = false;
            this.neGFV_BestGFV_Vorsorge.Location = new System.Drawing.Point(564, 222);
            this.neGFV_BestGFV_Vorsorge.Name = "neGFV_BestGFV_Vorsorge";
            this.neGFV_BestGFV_Vorsorge.PromptChar = ' ';
            this.neGFV_BestGFV_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neGFV_BestGFV_Vorsorge.TabIndex = 8;
            this.neGFV_BestGFV_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGFV_BestGFV_Vorsorge.Validated += new System.EventHandler(this.neGFV_BestGFV_Vorsorge_Validated);
            // 
            // neBUBestGrund
            // 
            this.neBUBestGrund.Location = new System.Drawing.Point(6, 244);
            this.neBUBestGrund.Name = "neBUBestGrund";
            this.neBUBestGrund.Size = new System.Drawing.Size(387, 22);
            this.neBUBestGrund.TabIndex = 417;
            this.neBUBestGrund.Text = "abzgl. bestehende private Erwerbsunfähigkeitsrente p.M.";
            // 
            // cbErwerbsminderung
            // 
            this.cbErwerbsminderung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbErwerbsminderung.Location = new System.Drawing.Point(51, 168);
            this.cbErwerbsminderung.Name = "cbErwerbsminderung";
            this.cbErwerbsminderung.Size = new System.Drawing.Size(81, 21);
            this.cbErwerbsminderung.TabIndex = 3;
            this.cbErwerbsminderung.ValueChanged += new System.EventHandler(this.cbErwerbsminderung_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(6, 195);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(387, 22);
            this.label2.TabIndex = 404;
            this.label2.Text = "abzgl. bestehende private Berufsunfähigkeitsrente p.M. ";
            // 
            // pnlLinie
            // 
            this.pnlLinie.BackColorInternal = System.Drawing.Color.Black;
            this.pnlLinie.Location = new System.Drawing.Point(9, 274);
            this.pnlLinie.Name = "pnlLinie";
            this.pnlLinie.Size = new System.Drawing.Size(775, 1);
            this.pnlLinie.TabIndex = 415;
            this.pnlLinie.Tag = "ignore";
            // 
            // panel1
            // 
            this.panel1.BackColorInternal = System.Drawing.Color.Black;
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.infoButton4);
            this.panel1.ClientArea.Controls.Add(this.panel3);
            this.panel1.ClientArea.Controls.Add(this.infoButton3);
            this.panel1.ClientArea.Controls.Add(this.label9);
            this.panel1.ClientArea.Controls.Add(this.calcButton2);
            this.panel1.Location = new System.Drawing.Point(9, 274);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(775, 1);
            this.panel1.TabIndex = 415;
            this.panel1.Tag = "ignore";
            // 
            // infoButton4
            // 
            appearance23.BackColor = System.Drawing.Color.Red;
            appearance23.ForeColor = System.Drawing.Color.Red;
            this.infoButton4.Appearance = appearance23;
            this.infoButton4.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton4.ForeColor = System.Drawing.Color.Red;
            this.infoButton4.Location = new System.Drawing.Point(406, -175);
            this.infoButton4.Name = "infoButton4";
            this.infoButton4.Size = new System.Drawing.Size(22, 22);
            this.infoButton4.TabIndex = 397;
            this.infoButton4.TabStop = false;
            this.infoButton4.Tag = "infoButton";
            this.infoButton4.Click += new System.EventHandler(this.ibDetail_Click);
            // 
            // panel3
            // 
            this.panel3.BackColorInternal = System.Drawing.Color.Black;
            this.panel3.Location = new System.Drawing.Point(0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(775, 1);
            this.panel3.TabIndex = 415;
            this.panel3.Tag = "ignore";
            // 
            // infoButton3
            // 
            appearance24.BackColor = System.Drawing.Color.Red;
            appearance24.ForeColor = System.Drawing.Color.Red;
            this.infoButton3.Appearance = appearance24;
            this.infoButton3.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton3.ForeColor = System.Drawing.Color.Red;
            this.infoButton3.Location = new System.Drawing.Point(373, -130);
            this.infoButton3.Name = "infoButton3";
            this.infoButton3.Size = new System.Drawing.Size(22, 22);
            this.infoButton3.TabIndex = 420;
            this.infoButton3.TabStop = false;
            this.infoButton3.Tag = "infoButton";
            this.infoButton3.Click += new System.EventHandler(this.ibGesetzlich_Click);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(434, -181);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(103, 35);
            this.label9.TabIndex = 88;
            this.label9.Text = "Berufsunfähig-\r\nkeitsvorsorge";
            // 
            // calcButton2
            // 
            appearance25.BackColor = System.Drawing.Color.Blue;
            appearance25.ForeColor = System.Drawing.Color.Blue;
            this.calcButton2.Appearance = appearance25;
            this.calcButton2.BackColorInternal = System.Drawing.Color.Blue;
            this.calcButton2.ForeColor = System.Drawing.Color.Blue;
            this.calcButton2.Location = new System.Drawing.Point(401, -130);
            this.calcButton2.Name = "calcButton2";
            this.calcButton2.Size = new System.Drawing.Size(22, 22);
            this.calcButton2.TabIndex = 416;
            this.calcButton2.TabStop = false;
            this.calcButton2.Tag = "calcButton";
            this.calcButton2.Click += new System.EventHandler(this.calcBU_Click);
            // 
            // neGFV_VersLuecke
            // 
            appearance26.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGFV_VersLuecke.Appearance = appearance26;
            this.neGFV_VersLuecke.AutoSize = false;
            this.neGFV_VersLuecke.Location = new System.Drawing.Point(564, 281);
            this.neGFV_VersLuecke.MaskInput = "{currency:-9.2}";
            this.neGFV_VersLuecke.Name = "neGFV_VersLuecke";
            this.neGFV_VersLuecke.PromptChar = ' ';
            this.neGFV_VersLuecke.ReadOnly = true;
            this.neGFV_VersLuecke.Size = new System.Drawing.Size(98, 22);
            this.neGFV_VersLuecke.TabIndex = 414;
            this.neGFV_VersLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGFV_VersLuecke.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(6, 219);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(387, 22);
            this.label3.TabIndex = 408;
            this.label3.Text = "abzgl. bestehende private Grundfähigkeitsrente p.M.";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 279);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(387, 22);
            this.label4.TabIndex = 411;
            this.label4.Tag = "labelBold";
            this.label4.Text = "Ihre Versorgungslücken p.M.";
            // 
            // neGFV_BestBUS_Vorsorge
            // 
            appearance27.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGFV_BestBUS_Vorsorge.Appearance = appearance27;
            this.neGFV_BestBUS_Vorsorge.AutoSize = false;
            this.neGFV_BestBUS_Vorsorge.Location = new System.Drawing.Point(564, 196);
            this.neGFV_BestBUS_Vorsorge.Name = "neGFV_BestBUS_Vorsorge";
            this.neGFV_BestBUS_Vorsorge.PromptChar = ' ';
            this.neGFV_BestBUS_Vorsorge.ReadOnly = true;
            this.neGFV_BestBUS_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neGFV_BestBUS_Vorsorge.TabIndex = 5;
            this.neGFV_BestBUS_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGFV_BestBUS_Vorsorge.TabStop = false;
            this.neGFV_BestBUS_Vorsorge.Validated += new System.EventHandler(this.neGFV_BestBUS_Vorsorge_Validated);
            // 
            // neGFV_BestEU_Vorsorge
            // 
            appearance28.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGFV_BestEU_Vorsorge.Appearance = appearance28;
            this.neGFV_BestEU_Vorsorge.AutoSize = false;
            this.neGFV_BestEU_Vorsorge.Location = new System.Drawing.Point(564, 248);
            this.neGFV_BestEU_Vorsorge.Name = "neGFV_BestEU_Vorsorge";
            this.neGFV_BestEU_Vorsorge.PromptChar = ' ';
            this.neGFV_BestEU_Vorsorge.ReadOnly = true;
            this.neGFV_BestEU_Vorsorge.Size = new System.Drawing.Size(98, 22);
            this.neGFV_BestEU_Vorsorge.TabIndex = 10;
            this.neGFV_BestEU_Vorsorge.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGFV_BestEU_Vorsorge.TabStop = false;
            this.neGFV_BestEU_Vorsorge.Validated += new System.EventHandler(this.neGFV_BestEU_Vorsorge_Validated);
            // 
            // neGFV_GesetzlErwerbsminRente
            // 
            appearance29.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGFV_GesetzlErwerbsminRente.Appearance = appearance29;
            this.neGFV_GesetzlErwerbsminRente.AutoSize = false;
            this.neGFV_GesetzlErwerbsminRente.Location = new System.Drawing.Point(564, 169);
            this.neGFV_GesetzlErwerbsminRente.Name = "neGFV_GesetzlErwerbsminRente";
            this.neGFV_GesetzlErwerbsminRente.PromptChar = ' ';
            this.neGFV_GesetzlErwerbsminRente.ReadOnly = true;
            this.neGFV_GesetzlErwerbsminRente.Size = new System.Drawing.Size(98, 22);
            this.neGFV_GesetzlErwerbsminRente.TabIndex = 407;
            this.neGFV_GesetzlErwerbsminRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGFV_GesetzlErwerbsminRente.TabStop = false;
            // 
            // neGewuenschteArbeitskraftabsicherungGFV
            // 
            appearance30.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteArbeitskraftabsicherungGFV.Appearance = appearance30;
            this.neGewuenschteArbeitskraftabsicherungGFV.AutoSize = false;
            this.neGewuenschteArbeitskraftabsicherungGFV.Location = new System.Drawing.Point(564, 142);
            this.neGewuenschteArbeitskraftabsicherungGFV.MaskInput = "{currency:-9.2}";
            this.neGewuenschteArbeitskraftabsicherungGFV.Name = "neGewuenschteArbeitskraftabsicherungGFV";
            this.neGewuenschteArbeitskraftabsicherungGFV.PromptChar = ' ';
            this.neGewuenschteArbeitskraftabsicherungGFV.ReadOnly = true;
            this.neGewuenschteArbeitskraftabsicherungGFV.Size = new System.Drawing.Size(98, 22);
            this.neGewuenschteArbeitskraftabsicherungGFV.TabIndex = 2;
            this.neGewuenschteArbeitskraftabsicherungGFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteArbeitskraftabsicherungGFV.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(564, 99);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(98, 35);
            this.label6.TabIndex = 116;
            this.label6.Text = "Verlust Grund- \r\nfähigkeiten";
            // 
            // lblNettoeinkommen
            // 
            this.lblNettoeinkommen.Location = new System.Drawing.Point(6, 140);
            this.lblNettoeinkommen.Name = "lblNettoeinkommen";
            this.lblNettoeinkommen.Size = new System.Drawing.Size(275, 22);
            this.lblNettoeinkommen.TabIndex = 89;
            this.lblNettoeinkommen.Text = "Grad des Arbeitskraftverlustes";
            // 
            // chart
            // 
            this.chart.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.chart.Axis.PE = paintElement1;
            this.chart.Axis.X.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chart.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart.Axis.X.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X.LineThickness = 1;
            this.chart.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.X.MajorGridLines.Visible = true;
            this.chart.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.X.MinorGridLines.Visible = false;
            this.chart.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.X.Visible = true;
            this.chart.Axis.X2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.chart.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart.Axis.X2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.X2.Labels.Visible = false;
            this.chart.Axis.X2.LineThickness = 1;
            this.chart.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.X2.MajorGridLines.Visible = true;
            this.chart.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.X2.MinorGridLines.Visible = false;
            this.chart.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.X2.Visible = false;
            this.chart.Axis.Y.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chart.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Y.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y.LineThickness = 1;
            this.chart.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.Y.MajorGridLines.Visible = true;
            this.chart.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.Y.MinorGridLines.Visible = false;
            this.chart.Axis.Y.TickmarkInterval = 100D;
            this.chart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.Y.Visible = true;
            this.chart.Axis.Y2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.chart.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Y2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.chart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Y2.Labels.Visible = false;
            this.chart.Axis.Y2.LineThickness = 1;
            this.chart.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.Y2.MajorGridLines.Visible = true;
            this.chart.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.Y2.MinorGridLines.Visible = false;
            this.chart.Axis.Y2.TickmarkInterval = 100D;
            this.chart.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.Y2.Visible = false;
            this.chart.Axis.Z.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart.Axis.Z.Labels.ItemFormatString = "";
            this.chart.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Z.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.chart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z.LineThickness = 1;
            this.chart.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.Z.MajorGridLines.Visible = true;
            this.chart.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.Z.MinorGridLines.Visible = false;
            this.chart.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.Z.Visible = false;
            this.chart.Axis.Z2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.chart.Axis.Z2.Labels.ItemFormatString = "";
            this.chart.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Z2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.chart.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.chart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
            this.chart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.chart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.chart.Axis.Z2.Labels.Visible = false;
            this.chart.Axis.Z2.LineThickness = 1;
            this.chart.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.chart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.Z2.MajorGridLines.Visible = true;
            this.chart.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.chart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.chart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid;
            this.chart.Axis.Z2.MinorGridLines.Visible = false;
            this.chart.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.chart.Axis.Z2.Visible = false;
            this.chart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.chart.ColorModel.AlphaLevel = ((byte)(150));
            this.chart.ColorModel.ColorBegin = System.Drawing.Color.DarkRed;
            this.chart.ColorModel.ColorEnd = System.Drawing.Color.DarkRed;
            this.chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;

            this.chart.Effects.Effects.Add(new Infragistics.UltraChart.Resources.Appearance.GradientEffect());
            this.chart.Location = new System.Drawing.Point(47, 358);
            this.chart.Name = "chart";
            this.chart.Size = new System.Drawing.Size(696, 183);
            this.chart.TabIndex = 397;
            this.chart.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray;
            this.chart.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray;
            // 
            // infoButtonErwerbsunfaehigkeit
            // 
            appearance31.BackColor = System.Drawing.Color.Red;
            appearance31.ForeColor = System.Drawing.Color.Red;
            this.infoButtonErwerbsunfaehigkeit.Appearance = appearance31;
            this.infoButtonErwerbsunfaehigkeit.BackColorInternal = System.Drawing.Color.Red;
            this.infoButtonErwerbsunfaehigkeit.ForeColor = System.Drawing.Color.Red;
            this.infoButtonErwerbsunfaehigkeit.Location = new System.Drawing.Point(383, 245);
            this.infoButtonErwerbsunfaehigkeit.Name = "infoButtonErwerbsunfaehigkeit";
            this.infoButtonErwerbsunfaehigkeit.Size = new System.Drawing.Size(22, 22);
            this.infoButtonErwerbsunfaehigkeit.TabIndex = 469;
            this.infoButtonErwerbsunfaehigkeit.TabStop = false;
            this.infoButtonErwerbsunfaehigkeit.Tag = "infoButton";
            this.infoButtonErwerbsunfaehigkeit.Click += new System.EventHandler(this.infoButtonErwerbsunfaehigkeit_Click);
            // 
            // infoButtonGFV
            // 
            appearance32.BackColor = System.Drawing.Color.Red;
            appearance32.ForeColor = System.Drawing.Color.Red;
            this.infoButtonGFV.Appearance = appearance32;
            this.infoButtonGFV.BackColorInternal = System.Drawing.Color.Red;
            this.infoButtonGFV.ForeColor = System.Drawing.Color.Red;
            this.infoButtonGFV.Location = new System.Drawing.Point(383, 220);
            this.infoButtonGFV.Name = "infoButtonGFV";
            this.infoButtonGFV.Size = new System.Drawing.Size(22, 22);
            this.infoButtonGFV.TabIndex = 468;
            this.infoButtonGFV.TabStop = false;
            this.infoButtonGFV.Tag = "infoButton";
            this.infoButtonGFV.Click += new System.EventHandler(this.infoButtonGFV_Click);
            // 
            // infoButtonBU
            // 
            appearance33.BackColor = System.Drawing.Color.Red;
            appearance33.ForeColor = System.Drawing.Color.Red;
            this.infoButtonBU.Appearance = appearance33;
            this.infoButtonBU.BackColorInternal = System.Drawing.Color.Red;
            this.infoButtonBU.ForeColor = System.Drawing.Color.Red;
            this.infoButtonBU.Location = new System.Drawing.Point(383, 194);
            this.infoButtonBU.Name = "infoButtonBU";
            this.infoButtonBU.Size = new System.Drawing.Size(22, 22);
            this.infoButtonBU.TabIndex = 467;
            this.infoButtonBU.TabStop = false;
            this.infoButtonBU.Tag = "infoButton";
            this.infoButtonBU.Click += new System.EventHandler(this.infoButtonBU_Click);
            // 
            // cBeitragBUpm
            // 
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.cBeitragBUpm.Appearance = appearance34;
            this.cBeitragBUpm.AutoSize = false;
            this.cBeitragBUpm.Location = new System.Drawing.Point(438, 307);
            this.cBeitragBUpm.MaskInput = "{currency:-9.2}";
            this.cBeitragBUpm.Name = "cBeitragBUpm";
            this.cBeitragBUpm.PromptChar = ' ';
            this.cBeitragBUpm.ReadOnly = true;
            this.cBeitragBUpm.Size = new System.Drawing.Size(98, 22);
            this.cBeitragBUpm.TabIndex = 470;
            this.cBeitragBUpm.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.cBeitragBUpm.TabStop = false;
            // 
            // cBeitragGFpm
            // 
            appearance35.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.cBeitragGFpm.Appearance = appearance35;
            this.cBeitragGFpm.AutoSize = false;
            this.cBeitragGFpm.Location = new System.Drawing.Point(564, 307);
            this.cBeitragGFpm.MaskInput = "{currency:-9.2}";
            this.cBeitragGFpm.Name = "cBeitragGFpm";
            this.cBeitragGFpm.PromptChar = ' ';
            this.cBeitragGFpm.ReadOnly = true;
            this.cBeitragGFpm.Size = new System.Drawing.Size(98, 22);
            this.cBeitragGFpm.TabIndex = 471;
            this.cBeitragGFpm.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.cBeitragGFpm.TabStop = false;
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(6, 307);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(387, 22);
            this.ultraLabel1.TabIndex = 472;
            this.ultraLabel1.Tag = "labelBold";
            this.ultraLabel1.Text = "Beitrag zur Deckung der Lücke p.M.";
            // 
            // Arbeitskraftabsicherung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraLabel1);
            this.Controls.Add(this.cBeitragBUpm);
            this.Controls.Add(this.cBeitragGFpm);
            this.Controls.Add(this.infoButtonErwerbsunfaehigkeit);
            this.Controls.Add(this.infoButtonGFV);
            this.Controls.Add(this.infoButtonBU);
            this.Controls.Add(this.chkVerlustGFV_Erwerbsunfaehigkeitsrente);
            this.Controls.Add(this.chkEWB_GFV);
            this.Controls.Add(this.chkBU_GFV);
            this.Controls.Add(this.chkVerlustGFV_Berufsunfaehigkeitsrente);
            this.Controls.Add(this.chkVerlustGFV_Erwerbsminderungsrente);
            this.Controls.Add(this.btnInfo);
            this.Controls.Add(this.Label16);
            this.Controls.Add(this.vfEU);
            this.Controls.Add(this.vfGFV);
            this.Controls.Add(this.vfBUS);
            this.Controls.Add(this.infoAbsicherungsbedarf);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.label11);
            this.Controls.Add(this.label10);
            this.Controls.Add(this.neGewuenschteArbeitskraftabsicherung);
            this.Controls.Add(this.neBedarfProzentArbeitskraftabsicherung);
            this.Controls.Add(this.neNettoArbeitseinkommen);
            this.Controls.Add(this.lblNettoarbeitseinkommen);
            this.Controls.Add(this.neBUS_BestGFV_Vorsorge);
            this.Controls.Add(this.neEU_BestGFV_Vorsorge);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.ibEU);
            this.Controls.Add(this.neBUS_BestBUS_Vorsorge);
            this.Controls.Add(this.neBUS_VersLuecke);
            this.Controls.Add(this.neGewuenschteArbeitskraftabsicherungEU);
            this.Controls.Add(this.neEU_GesetzlErwerbsminRente);
            this.Controls.Add(this.neEU_BestBUS_Vorsorge);
            this.Controls.Add(this.neEU_VersLuecke);
            this.Controls.Add(this.neEU_BestEU_Vorsorge);
            this.Controls.Add(this.ibGesetzlich);
            this.Controls.Add(this.neBUS_GesetzlErwerbsminRente);
            this.Controls.Add(this.calcBU);
            this.Controls.Add(this.neGewuenschteArbeitskraftabsicherungBUS);
            this.Controls.Add(this.ibBU);
            this.Controls.Add(this.label12);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.ibGF);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.neGFV_BestGFV_Vorsorge);
            this.Controls.Add(this.neBUBestGrund);
            this.Controls.Add(this.cbErwerbsminderung);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.pnlLinie);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.neGFV_VersLuecke);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.neGFV_BestBUS_Vorsorge);
            this.Controls.Add(this.neGFV_BestEU_Vorsorge);
            this.Controls.Add(this.neGFV_GesetzlErwerbsminRente);
            this.Controls.Add(this.neGewuenschteArbeitskraftabsicherungGFV);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.lblNettoeinkommen);
            this.Controls.Add(this.chart);
            this.Name = "Arbeitskraftabsicherung";
            this.Size = new System.Drawing.Size(800, 525);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBedarfProzentArbeitskraftabsicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoArbeitseinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_BestGFV_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestGFV_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_BestBUS_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_VersLuecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungEU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_GesetzlErwerbsminRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestBUS_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_VersLuecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neEU_BestEU_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBUS_GesetzlErwerbsminRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungBUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestGFV_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbErwerbsminderung)).EndInit();
            this.pnlLinie.ResumeLayout(false);
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_VersLuecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestBUS_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_BestEU_Vorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGFV_GesetzlErwerbsminRente)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteArbeitskraftabsicherungGFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cBeitragBUpm)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cBeitragGFpm)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        #region Components

        /// <summary>
        /// Never assigned in this control, so the Dispose check finds it null.
        /// </summary>
        private IContainer components = null;

        private Infragistics.Win.Misc.UltraLabel label12;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label6;
        /// <summary>
        /// Replaced in fillGUI by the value the chart factory returns.
        /// </summary>
        private Infragistics.Win.UltraWinChart.UltraChart chart;

        private Common_UI.ButtonControls.InfoButton ibEU;
        private Common_UI.ButtonControls.InfoButton ibBU;
        private Common_UI.ButtonControls.InfoButton ibGF;
        private Infragistics.Win.Misc.UltraLabel lblNettoeinkommen;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteArbeitskraftabsicherungGFV;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteArbeitskraftabsicherungBUS;
        private Common_UI.ButtonControls.InfoButton ibGesetzlich;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Common_UI.Components.Input.CurrencyInput neGFV_BestGFV_Vorsorge;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel neBUBestGrund;
        private Common_UI.ButtonControls.CalcButton calcBU;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbErwerbsminderung;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Common_UI.Components.Input.CurrencyInput neGFV_VersLuecke;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput neBUS_VersLuecke;
        private Common_UI.Components.Input.CurrencyInput neGFV_BestBUS_Vorsorge;
        private Common_UI.Components.Input.CurrencyInput neGFV_BestEU_Vorsorge;
        private Common_UI.Components.Input.CurrencyInput neBUS_BestBUS_Vorsorge;
        private Common_UI.Components.Input.CurrencyInput neBUS_GesetzlErwerbsminRente;
        private Common_UI.Components.Input.CurrencyInput neGFV_GesetzlErwerbsminRente;
        private Common_UI.Components.Input.CurrencyInput neEU_VersLuecke;
        private Common_UI.Components.Input.CurrencyInput neEU_BestBUS_Vorsorge;
        private Common_UI.Components.Input.CurrencyInput neEU_BestEU_Vorsorge;
        private Common_UI.Components.Input.CurrencyInput neEU_GesetzlErwerbsminRente;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteArbeitskraftabsicherungEU;
        private Common_UI.ButtonControls.InfoButton infoButton4;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Common_UI.ButtonControls.InfoButton infoButton3;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Common_UI.ButtonControls.CalcButton calcButton2;

        private Infragistics.Win.Misc.UltraPanel pnlLinie;
        private Common_UI.Components.Input.CurrencyInput neEU_BestGFV_Vorsorge;
        private Common_UI.Components.Input.CurrencyInput neBUS_BestGFV_Vorsorge;
        private Infragistics.Win.Misc.UltraLabel lblNettoarbeitseinkommen;
        private Common_UI.Components.Input.CurrencyInput neNettoArbeitseinkommen;
        private Common_UI.Components.Input.PercentageInput neBedarfProzentArbeitskraftabsicherung;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteArbeitskraftabsicherung;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraLabel label11;
        private RadioButton rdbEuro;
        private RadioButton rdbProzent;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Common_UI.ButtonControls.InfoButton infoAbsicherungsbedarf;
        private DrateMex.BIO.CustomControls.VorsorgeFarbe vfBUS;
        private DrateMex.BIO.CustomControls.VorsorgeFarbe vfGFV;
        private DrateMex.BIO.CustomControls.VorsorgeFarbe vfEU;
        protected Infragistics.Win.Misc.UltraLabel Label16;
        private System.Windows.Forms.CheckBox chkVerlustGFV_Erwerbsunfaehigkeitsrente;
        private System.Windows.Forms.CheckBox chkEWB_GFV;
        private System.Windows.Forms.CheckBox chkBU_GFV;
        private System.Windows.Forms.CheckBox chkVerlustGFV_Berufsunfaehigkeitsrente;
        private System.Windows.Forms.CheckBox chkVerlustGFV_Erwerbsminderungsrente;
        public Common_UI.ButtonControls.InfoButton infoButtonErwerbsunfaehigkeit;
        public Common_UI.ButtonControls.InfoButton infoButtonGFV;
        public Common_UI.ButtonControls.InfoButton infoButtonBU;
        /// <summary>
        /// Hidden by setBUS when the BU light is green; the GFV premium field is never hidden.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput cBeitragBUpm;
        private Common_UI.Components.Input.CurrencyInput cBeitragGFpm;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        #endregion member var
    }
}
