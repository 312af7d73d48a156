/*
 * Edits an employee group through WinForms controls, keeping a reference to the group and a
 * separate working employee list. The constructor fills the growth, tariff and calculation-system
 * combos from fixed values, the UI settings and the Partsurrender enum, then shows the group's
 * current values. While the dialog is open, a tariff change is written to the group at once and
 * may reset contribution growth. Import, the employee list dialog and quick-campaign defaults all
 * act on the working list. OnFormClosing writes name, tariff, calculation system, growth and the
 * list back to the group, but only for OK.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using SyraNor.Quotes.QuariNia.Benefits;
using EvnoTo.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;
using Infragistics.Win.UltraWinEditors;
using EvnoTo.Common;
using Common_Base.Enums;

namespace DrateMex.VALNENOCustom
{
    /// <summary>
    /// Dialog for one employee group: name, tariff, calculation system, assumed growth rate and
    /// employee list. Confirming with OK writes everything back into the group; a new group is also
    /// added to the scenario.
    /// </summary>
    public class BerechnungsvorgabenVALBEREL : Tool_UI.VALNENO.ApplicationFrames.Berechnungsvorgaben
    {
        /// <summary>
        /// Suffix appended to each growth-rate label built in the constructor, so key 4 is shown as
        /// "4 %".
        /// </summary>
        private static class GlobalConsts { public const string PROZENT = "%"; }

        /// <summary>
        /// Group that the dialog edits. It is assigned only when an application context exists,
        /// every handler reads it, and OnFormClosing writes into it.
        /// </summary>
        private readonly MitarbeitergruppeVALBEREL mitarbeitergruppeVALBEREL;
        private IContainer components;
        /// <summary>
        /// Created hidden by InitializeComponent and never given data here; the visible growth
        /// choice is cbWertentwicklungGNB.
        /// </summary>
        private UltraComboEditor cbWertentwicklungGRP;
        private Infragistics.Win.Misc.UltraLabel lblWertentwicklung;
        private Infragistics.Win.Misc.UltraLabel lblBerechnungssystem;
        private Infragistics.Win.Misc.UltraGroupBox gbBerechnungssystem;
        private Infragistics.Win.Misc.UltraLabel label3;
        private UltraComboEditor cbWertentwicklungGNB;
        private Infragistics.Win.Misc.UltraLabel label2;
        private UltraComboEditor cbBerechnungssystemGNB;
        private UltraComboEditor cbBerechnungssystemGRP;
        protected InfoButton infoButton2;
        protected InfoButton infoButton1;
        /// <summary>
        /// Working employee list. It starts empty for a new group, is the group's own list object
        /// when editing, and is replaced as a whole by a successful import.
        /// </summary>
        private IListJN<MitarbeiterVALBEREL> mitarbeiterVALBEREL = new ListJN<MitarbeiterVALBEREL>();

        /// <summary>
        /// Builds only the controls; no group is attached, so mitarbeitergruppeVALBEREL stays null.
        /// </summary>
        public BerechnungsvorgabenVALBEREL()
            : base()
        {
            InitializeComponent();
        }

        /// <summary>
        /// bearbeiten true means the group's existing employees are loaded into the working list;
        /// the flag is also handed to the base constructor.
        /// </summary>
        public BerechnungsvorgabenVALBEREL(MitarbeitergruppeVALBEREL mitarbeitergruppeValberel, bool bearbeiten)
            : base(mitarbeitergruppeValberel, bearbeiten)
        {
            InitializeComponent();

            // Without an application context (for example in the designer), setup stops here and
            // mitarbeitergruppeVALBEREL stays null, so handlers that read the group would fail in that
            // state.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Assigned only after the context check, so everything below may use the group.
            mitarbeitergruppeVALBEREL = mitarbeitergruppeValberel;

            // The keys are plain percent numbers: 4 stands for 4 percent, not 0.04. OnFormClosing
            // casts the selected key back to double.
            IList<KeyValuePair<double, string>> wertentwicklungen = new List<KeyValuePair<double, string>>();
            wertentwicklungen.Add(new KeyValuePair<double, string>(1, "1 " + GlobalConsts.PROZENT));
            wertentwicklungen.Add(new KeyValuePair<double, string>(4, "4 " + GlobalConsts.PROZENT));
            wertentwicklungen.Add(new KeyValuePair<double, string>(6, "6 " + GlobalConsts.PROZENT));
            wertentwicklungen.Add(new KeyValuePair<double, string>(8, "8 " + GlobalConsts.PROZENT));
            cbWertentwicklungGNB.DataSource = wertentwicklungen;
            // The stored value is shown as selected only if it matches one of the keys above, for
            // example 6.0 selects "6 %".
            cbWertentwicklungGNB.Value = mitarbeitergruppeVALBEREL.getWertentwicklungGNB();

            // The tariff combo offers three Rententyp keys, labelled with the product default
            // names from the UI settings. Both cbTarifauswahl_ValueChanged and OnFormClosing rely
            // on these keys when they test the value with "is Rententyp".
            CustomSettingsVersorgungswege versorgungswege = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege();
            IListJN<KeyValuePairJN<Rententyp, string>> rententypen = new ListJN<KeyValuePairJN<Rententyp, string>>();
            rententypen.add(new KeyValuePairJN<Rententyp, string>(Rententyp.CL_NO_GTD_RP_ANNUAL, versorgungswege.getProduktDefaultName(Rententyp.CL_NO_GTD_RP_ANNUAL)));
            rententypen.add(new KeyValuePairJN<Rententyp, string>(Rententyp.CL_NO_GTD_RP_MONTHLY, versorgungswege.getProduktDefaultName(Rententyp.CL_NO_GTD_RP_MONTHLY)));
            rententypen.add(new KeyValuePairJN<Rententyp, string>(Rententyp.CL_CAPITAL, versorgungswege.getProduktDefaultName(Rententyp.CL_CAPITAL)));
            cbTarifauswahl.DataSource = rententypen;


            // Offers every available Partsurrender value with its text; the loop below only
            // relabels the DP entry.
            IListJN<KeyValuePairJN<Enum, string>> berechnungssysteme = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Partsurrender));
            foreach (KeyValuePairJN<Enum, string> berechnungssystem in berechnungssysteme)
            {
                // Only the entry of the enumerated list is relabelled, which is what the combo
                // shows. The copy is changed too but is never used afterwards.
                KeyValuePairJN<Enum, string> tempVarOriginalValue = new KeyValuePairJN<Enum, string>(berechnungssystem.Key, berechnungssystem.Value);
                Enum original = tempVarOriginalValue.Key;
                // object.Equals is needed because Key is typed as Enum; a boxed Partsurrender.DP
                // compares equal to it by value.
                if (object.Equals(original, Partsurrender.DP))
                {

                    tempVarOriginalValue.Value = "DP";
                    // Only the display text changes; the key stays Partsurrender.DP, so the value
                    // stored in the group is unaffected.
                    berechnungssystem.Value = "Gruppentarif / DP";
                }

            }
            // The data source is bound before the group's current value is set, so the value can
            // be matched against the keys.
            cbBerechnungssystemGNB.DataSource = berechnungssysteme;
            txtBezeichnung.Value = mitarbeitergruppeVALBEREL.getBezeichnung();
            cbBerechnungssystemGNB.Value = mitarbeitergruppeVALBEREL.getBerechnungssystemGNB();

            // When editing, the dialog works on the group's own employee list, so per-employee
            // changes reach that list before OK is pressed.
            if (bearbeiten)
            {
                setMitarbeiterValberel(mitarbeitergruppeValberel.getMitarbeiter());
            }

            registerKeyEventHandler(this);

            setVisualStyle();

            infoButton1.Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");
            infoButton2.Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");

        }

        /// <summary>
        /// Replaces the list reference, not its contents; the list held before, such as the group's
        /// own, is left as it was.
        /// </summary>
        public void setMitarbeiterValberel(IListJN<MitarbeiterVALBEREL> value)
        {
            mitarbeiterVALBEREL = value;
        }

        public IListJN<MitarbeiterVALBEREL> getMitarbeiterValberel()
        {
            return mitarbeiterVALBEREL;
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // DialogResult is set before Close, so OnFormClosing sees Cancel and skips the
            // write-back.
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            Close();
        }

        protected override void btnMitarbeiterlisteBearbeiten_Click(object sender, EventArgs e)
        {
            // The list dialog receives the same list object and the group, and its result is not
            // checked. Whatever it changes in that list is what OnFormClosing later hands to the
            // group.
            MitarbeiterListeVALBEREL mitarbeiterListeCLEform = new MitarbeiterListeVALBEREL(mitarbeitergruppeVALBEREL, mitarbeiterVALBEREL);
            mitarbeiterListeCLEform.ShowDialog();
        }

        /// <summary>
        /// Returns false after showing an error if the import throws; the current employee list is
        /// kept in that case. The generator uses the tariff the group holds at this moment.
        /// </summary>
        protected override bool generateMitarbeiter(IListJN<IListJN<object>> value)
        {
            try
            {
                EvnoTo.VALNENO.Generator.MitarbeiterGeneratorVALNENO mitarbeiterGenerator = new EvnoTo.VALNENO.Generator.MitarbeiterGeneratorVALNENO(Kunde, mitarbeitergruppeVALBEREL.getRententyp());
                setMitarbeiterValberel(mitarbeiterGenerator.generateMitarbeiterVALBEREL(value));
            }
            catch
            {
                // Any exception type is caught, and only this generic message is shown; the
                // exception details are dropped.
                CustomMessageBox mb = new CustomMessageBox("Fehler beim Importieren der Daten.");
                mb.ShowDialog();
                return false;
            }

            return true;
        }

        /// <summary>
        /// Everything is written back only for OK. Cancel, or closing the window any other way,
        /// leaves the group fields alone, though employee changes made in place may already be
        /// applied.
        /// </summary>
        protected override void OnFormClosing(System.Windows.Forms.FormClosingEventArgs e)
        {
            if (DialogResult == DialogResult.OK)
            {
                mitarbeitergruppeVALBEREL.setBezeichnung(txtBezeichnung.Text);
                // Falls back to the group's tariff when the combo holds no Rententyp, for example
                // when it is empty.
                Rententyp value = cbTarifauswahl.Value is Rententyp ? (Rententyp)cbTarifauswahl.Value : mitarbeitergruppeVALBEREL.getRententyp();
                // Moving away from the annual tariff resets every employee's contribution growth
                // to zero. The group's old tariff is compared here, and
                // cbTarifauswahl_ValueChanged has already updated it, so this check only fires if
                // that handler did not run.
                if (mitarbeitergruppeVALBEREL.getRententyp() == Rententyp.CL_NO_GTD_RP_ANNUAL &&
                    value != Rententyp.CL_NO_GTD_RP_ANNUAL)
                {
                    foreach (MitarbeiterVALBEREL mitarbeiterVALBEREL1 in getMitarbeiterValberel())
                    {
                        mitarbeiterVALBEREL1.setBeitragsDynamik(0);
                    }
                }

                // With the annual tariff, MatchCalcVariant is turned into Constant for each
                // employee; other escalation settings are left as they are.
                foreach (MitarbeiterVALBEREL mitarbeiterVALBEREL in getMitarbeiterValberel())
                {

                    if (value == Rententyp.CL_NO_GTD_RP_ANNUAL)
                    {
                        if (mitarbeiterVALBEREL.getPostClaimEscalation() == PostClaimEscalation.MatchCalcVariant)
                        {
                            mitarbeiterVALBEREL.setPostClaimEscalation(PostClaimEscalation.Constant);
                        }
                    }
                }

                // The tariff is set only after the loops above, because they compare against the
                // group's previous tariff.
                mitarbeitergruppeVALBEREL.setRententyp(value);
                // The unboxing needs a Partsurrender in the combo, which the constructor's enum
                // list provides.
                mitarbeitergruppeVALBEREL.setBerechnungssystemGNB((Partsurrender)cbBerechnungssystemGNB.Value);
                // For an edited group this is usually the list object the group already holds,
                // unless an import replaced it.
                mitarbeitergruppeVALBEREL.setMitarbeiter(getMitarbeiterValberel());
                // Stores the application's calculation date as the import date, not the current
                // system time.
                mitarbeitergruppeVALBEREL.setLastImported(AppContextProvider.getApplicationContext().getBerechnungsdatum());
                // The keys bound in the constructor are doubles, so the unboxing matches them;
                // choosing "6 %" stores 6.0, not 0.06.
                mitarbeitergruppeVALBEREL.setWertentwicklungGNB((double)cbWertentwicklungGNB.Value);

                // New groups are added to the scenario only here, on OK, so a cancelled new group
                // never shows up in it.
                if (!isBearbeiten())
                {
                    ((VALNENOSzenarioVALBEREL)Kunde.getSzenario()).getMitarbeitergruppen().add(mitarbeitergruppeVALBEREL);
                }
            }

            // The base handling runs for every close reason, after any write-back above.
            base.OnFormClosing(e);
        }

        protected override void btnVorgabenSchnellkampagne_Click(object sender, EventArgs e)
        {
            // The second argument tells the defaults dialog whether employees already exist.
            ErfassungVorgabenVALBEREL vorgabenVALBEREL = new ErfassungVorgabenVALBEREL(mitarbeitergruppeVALBEREL, mitarbeiterVALBEREL.size() > 0);
            DialogResult dialogResult = vorgabenVALBEREL.ShowDialog();

            if (dialogResult == DialogResult.OK)
            {
                // Defaults are only applied after OK in the defaults dialog, and then only to
                // employees in a quick campaign (see setDefaultValues).
                setDefaultValues();
            }
        }

        /// <summary>
        /// The base defaults are applied first, then the VALBEREL-specific ones. Both arguments must be
        /// the VALBEREL types, or the casts throw InvalidCastException.
        /// </summary>
        protected override void setDefaultValuesMitarbeiter(Mitarbeiter mitarbeiter1, Mitarbeitervorgaben mitarbeitervorgaben)
        {
            base.setDefaultValuesMitarbeiter(mitarbeiter1, mitarbeitervorgaben);

            MitarbeiterVALBEREL mitarbeiter = (MitarbeiterVALBEREL)mitarbeiter1;
            MitarbeitervorgabenVALBEREL mitarbeitervorgabenVALBEREL = (MitarbeitervorgabenVALBEREL)mitarbeitervorgaben;

            // Each field is overwritten whatever the employee held before, so values edited per
            // employee are lost for every employee this runs on.
            mitarbeiter.setProduktVariante(mitarbeitervorgabenVALBEREL.getTarifVariante());
            mitarbeiter.setVersicherungsbeginn(mitarbeitervorgabenVALBEREL.getVersicherungsbeginn());

            mitarbeiter.setRentenbeginnalter(mitarbeitervorgabenVALBEREL.getRentenbeginnalter());

            mitarbeiter.setRentengarantiezeit(mitarbeitervorgabenVALBEREL.getRentengarantiezeit());
            mitarbeiter.setBeitragsBefreiungBU(mitarbeitervorgabenVALBEREL.getBeitragsbefreiungBu());
            mitarbeiter.setAGBeitragSVErsparnis(mitarbeitervorgabenVALBEREL.isWeitergabeSozialversicherungsersparnis());
            mitarbeiter.setVLUmwidmung(mitarbeitervorgabenVALBEREL.getVLUmwidmung());

            mitarbeiter.setProzentAGZuschussArt(mitarbeitervorgabenVALBEREL.getProzentAGZuschussArt());
        }

        protected override void setDefaultValues()
        {
            // Employee defaults are overwritten only in the quick-campaign mode; other campaign
            // types leave employee values as they are.
            if ((Kampagnenauswahl)cbKampagne.Value == Kampagnenauswahl.Schnellkampagne)
            {
                // Walks the working list, so freshly imported employees are covered too, and every
                // employee gets the same group defaults object.
                foreach (MitarbeiterVALBEREL mitarbeiterVALBEREL1 in mitarbeiterVALBEREL)
                {
                    setDefaultValuesMitarbeiter(mitarbeiterVALBEREL1, mitarbeitergruppeVALBEREL.getMitarbeitervorgaben());
                }
            }
        }

        /// <summary>
        /// Hook for the base dialog. It stores the working list in the given group, which must be a
        /// MitarbeitergruppeVALBEREL, or the cast throws InvalidCastException.
        /// </summary>
        protected override void setMitarbeiterInMitarbeitergruppe(Tool_Core.VALNENO.Model.Interfaces.IMitarbeiterGruppe mitarbeitergruppe1)
        {
            MitarbeitergruppeVALBEREL mitarbeitergruppe = (MitarbeitergruppeVALBEREL)mitarbeitergruppe1;
            mitarbeitergruppe.setMitarbeiter(mitarbeiterVALBEREL);
        }

        /// <summary>
        /// infoButton1 and infoButton2 are both wired to this handler, so either one opens the same
        /// info box on the assumed growth.
        /// </summary>
        private void infoButton1_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info angenommene Wertentwicklung");
        }

        /// <summary>
        /// The group's tariff is updated at once on each selection, not only on OK, so later steps
        /// such as import already see the new tariff.
        /// </summary>
        private void cbTarifauswahl_ValueChanged(object sender, EventArgs e)
        {
            // A cleared box or typed text chooses no tariff: the group's tariff stays.
            Rententyp value = cbTarifauswahl.Value is Rententyp ? (Rententyp)cbTarifauswahl.Value : mitarbeitergruppeVALBEREL.getRententyp();
            // Read before setRententyp so that the comparison below still sees the previous
            // tariff.
            Rententyp vorherigerRententyp = mitarbeitergruppeVALBEREL.getRententyp();

            mitarbeitergruppeVALBEREL.setRententyp(value);

            // Moving to a non-annual tariff clears a contribution growth of exactly 0.0175 (1.75
            // percent) to zero, both in the group defaults and for each employee. Any other value
            // is kept, so 0.02 stays 0.02.
            if (value != vorherigerRententyp && value != Rententyp.CL_NO_GTD_RP_ANNUAL)
            {
                if (mitarbeitergruppeVALBEREL.getMitarbeitervorgaben().getBeitragsdynamik() == 0.0175m)
                {
                    mitarbeitergruppeVALBEREL.getMitarbeitervorgaben().setBeitragsdynamik(0);
                }

                // setMitarbeiterValberel stores whatever list it is given, so the field is checked
                // before the loop.
                if (mitarbeiterVALBEREL != null)
                {
                    foreach (MitarbeiterVALBEREL mitarbeiter in mitarbeiterVALBEREL)
                    {
                        decimal beitragsDynamik = mitarbeiter.getBeitragsDynamik();
                        // Decimal equality compares values, so 0.01750m matches as well, while
                        // 0.0174m does not.
                        if (beitragsDynamik == 0.0175m)
                        {
                            mitarbeiter.setBeitragsDynamik(0);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The designer's components container is disposed only on an explicit Dispose call, not
        /// from a finalizer; base.Dispose runs in both cases.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Adds the calculation-system group box below the inherited sections, moves and resizes
        /// the inherited controls, and wires the tariff, cancel and info handlers. The GRP combos,
        /// their two labels and infoButton1 are created hidden, so only the GNB combos, label2,
        /// label3 and infoButton2 are visible in that box.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.cbWertentwicklungGRP = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblWertentwicklung = new Infragistics.Win.Misc.UltraLabel();
            this.lblBerechnungssystem = new Infragistics.Win.Misc.UltraLabel();
            this.gbBerechnungssystem = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoButton2 = new Common_UI.ButtonControls.InfoButton();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.cbBerechnungssystemGNB = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbBerechnungssystemGRP = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbWertentwicklungGNB = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.gbMitarbeiterdatenImportieren)).BeginInit();
            this.gbMitarbeiterdatenImportieren.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gbAllgemeineVorgaben)).BeginInit();
            this.gbAllgemeineVorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarifauswahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBezeichnung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbKampagne)).BeginInit();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklungGRP)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbBerechnungssystem)).BeginInit();
            this.gbBerechnungssystem.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerechnungssystemGNB)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerechnungssystemGRP)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklungGNB)).BeginInit();
            this.SuspendLayout();
            // 
            // gbMitarbeiterdatenImportieren
            // 
            this.gbMitarbeiterdatenImportieren.Size = new System.Drawing.Size(491, 79);
            // 
            // gbAllgemeineVorgaben
            // 
            this.gbAllgemeineVorgaben.Size = new System.Drawing.Size(491, 131);
            // 
            // btnVorgabenSchnellkampagne
            // 
            this.btnVorgabenSchnellkampagne.Location = new System.Drawing.Point(300, 96);
            // 
            // btnImportieren
            // 
            this.btnImportieren.Location = new System.Drawing.Point(300, 16);
            // 
            // btnMitarbeiterlisteBearbeiten
            // 
            this.btnMitarbeiterlisteBearbeiten.Location = new System.Drawing.Point(300, 47);
            // 
            // btnInfo
            // 
            this.btnInfo.Location = new System.Drawing.Point(272, 48);
            // 
            // cbTarifauswahl
            // 
            this.cbTarifauswahl.Location = new System.Drawing.Point(300, 42);
            this.cbTarifauswahl.ValueChanged += new System.EventHandler(this.cbTarifauswahl_ValueChanged);
            // 
            // txtBezeichnung
            // 
            this.txtBezeichnung.Location = new System.Drawing.Point(300, 18);
            // 
            // cbKampagne
            // 
            this.cbKampagne.Location = new System.Drawing.Point(300, 69);
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(498, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(253, 14);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(257, 346);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(144, 346);
            this.btnOk.TabIndex = 11;
            // 
            // cbWertentwicklungGRP
            // 
            this.cbWertentwicklungGRP.DisplayMember = "Value";
            this.cbWertentwicklungGRP.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbWertentwicklungGRP.Location = new System.Drawing.Point(300, 43);
            this.cbWertentwicklungGRP.Name = "cbWertentwicklungGRP";
            this.cbWertentwicklungGRP.Size = new System.Drawing.Size(188, 21);
            this.cbWertentwicklungGRP.TabIndex = 8;
            this.cbWertentwicklungGRP.ValueMember = "Key";
            this.cbWertentwicklungGRP.Visible = false;
            // 
            // lblWertentwicklung
            // 
            this.lblWertentwicklung.Location = new System.Drawing.Point(3, 16);
            this.lblWertentwicklung.Margin = new System.Windows.Forms.Padding(0);
            this.lblWertentwicklung.Name = "lblWertentwicklung";
            this.lblWertentwicklung.Size = new System.Drawing.Size(261, 23);
            this.lblWertentwicklung.TabIndex = 342;
            this.lblWertentwicklung.Text = "Berechnungssystem Garantierter Rentenplan";
            this.lblWertentwicklung.Visible = false;
            // 
            // lblBerechnungssystem
            // 
            this.lblBerechnungssystem.Location = new System.Drawing.Point(3, 43);
            this.lblBerechnungssystem.Margin = new System.Windows.Forms.Padding(0);
            this.lblBerechnungssystem.Name = "lblBerechnungssystem";
            this.lblBerechnungssystem.Size = new System.Drawing.Size(264, 23);
            this.lblBerechnungssystem.TabIndex = 343;
            this.lblBerechnungssystem.Text = "Wertentwicklung Garantierter Rentenplan";
            this.lblBerechnungssystem.Visible = false;
            // 
            // gbBerechnungssystem
            // 
            this.gbBerechnungssystem.Controls.Add(this.infoButton2);
            this.gbBerechnungssystem.Controls.Add(this.infoButton1);
            this.gbBerechnungssystem.Controls.Add(this.cbBerechnungssystemGNB);
            this.gbBerechnungssystem.Controls.Add(this.cbBerechnungssystemGRP);
            this.gbBerechnungssystem.Controls.Add(this.label2);
            this.gbBerechnungssystem.Controls.Add(this.cbWertentwicklungGNB);
            this.gbBerechnungssystem.Controls.Add(this.cbWertentwicklungGRP);
            this.gbBerechnungssystem.Controls.Add(this.label3);
            this.gbBerechnungssystem.Controls.Add(this.lblWertentwicklung);
            this.gbBerechnungssystem.Controls.Add(this.lblBerechnungssystem);
            this.gbBerechnungssystem.Location = new System.Drawing.Point(3, 260);
            this.gbBerechnungssystem.Name = "gbBerechnungssystem";
            this.gbBerechnungssystem.Size = new System.Drawing.Size(491, 75);
            this.gbBerechnungssystem.TabIndex = 3;
            this.gbBerechnungssystem.Text = "Berechnungssystem und Wertentwicklung";
            // 
            // infoButton2
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoButton2.Appearance = appearance1;
            this.infoButton2.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton2.ForeColor = System.Drawing.Color.Red;
            this.infoButton2.Location = new System.Drawing.Point(272, 43);
            this.infoButton2.Name = "infoButton2";
            this.infoButton2.Size = new System.Drawing.Size(22, 22);
            this.infoButton2.TabIndex = 362;
            this.infoButton2.TabStop = false;
            this.infoButton2.Tag = "infoButton";
            this.infoButton2.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // infoButton1
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance2;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(272, 43);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 361;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Visible = false;
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // cbBerechnungssystemGNB
            // 
            this.cbBerechnungssystemGNB.DisplayMember = "Value";
            this.cbBerechnungssystemGNB.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBerechnungssystemGNB.Location = new System.Drawing.Point(300, 16);
            this.cbBerechnungssystemGNB.Name = "cbBerechnungssystemGNB";
            this.cbBerechnungssystemGNB.Size = new System.Drawing.Size(188, 21);
            this.cbBerechnungssystemGNB.TabIndex = 9;
            this.cbBerechnungssystemGNB.ValueMember = "Key";
            // 
            // cbBerechnungssystemGRP
            // 
            this.cbBerechnungssystemGRP.DisplayMember = "Value";
            this.cbBerechnungssystemGRP.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBerechnungssystemGRP.Location = new System.Drawing.Point(300, 15);
            this.cbBerechnungssystemGRP.Name = "cbBerechnungssystemGRP";
            this.cbBerechnungssystemGRP.Size = new System.Drawing.Size(188, 21);
            this.cbBerechnungssystemGRP.TabIndex = 7;
            this.cbBerechnungssystemGRP.ValueMember = "Key";
            this.cbBerechnungssystemGRP.Visible = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 16);
            this.label2.Margin = new System.Windows.Forms.Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(261, 23);
            this.label2.TabIndex = 348;
            this.label2.Text = "Berechnungssystem GENERATION business";
            // 
            // cbWertentwicklungGNB
            // 
            this.cbWertentwicklungGNB.DisplayMember = "Value";
            this.cbWertentwicklungGNB.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbWertentwicklungGNB.Location = new System.Drawing.Point(300, 43);
            this.cbWertentwicklungGNB.Name = "cbWertentwicklungGNB";
            this.cbWertentwicklungGNB.Size = new System.Drawing.Size(188, 21);
            this.cbWertentwicklungGNB.TabIndex = 10;
            this.cbWertentwicklungGNB.ValueMember = "Key";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(3, 43);
            this.label3.Margin = new System.Windows.Forms.Padding(0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(261, 23);
            this.label3.TabIndex = 347;
            this.label3.Text = "Wertentwicklung GENERATION business";
            // 
            // BerechnungsvorgabenVALBEREL
            // 
            this.ClientSize = new System.Drawing.Size(498, 383);
            this.Controls.Add(this.gbBerechnungssystem);
            this.Name = "BerechnungsvorgabenVALBEREL";
            this.Controls.SetChildIndex(this.gbMitarbeiterdatenImportieren, 0);
            this.Controls.SetChildIndex(this.gbAllgemeineVorgaben, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.gbBerechnungssystem, 0);
            ((System.ComponentModel.ISupportInitialize)(this.gbMitarbeiterdatenImportieren)).EndInit();
            this.gbMitarbeiterdatenImportieren.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gbAllgemeineVorgaben)).EndInit();
            this.gbAllgemeineVorgaben.ResumeLayout(false);
            this.gbAllgemeineVorgaben.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarifauswahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBezeichnung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbKampagne)).EndInit();
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklungGRP)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbBerechnungssystem)).EndInit();
            this.gbBerechnungssystem.ResumeLayout(false);
            this.gbBerechnungssystem.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerechnungssystemGNB)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerechnungssystemGRP)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklungGNB)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
