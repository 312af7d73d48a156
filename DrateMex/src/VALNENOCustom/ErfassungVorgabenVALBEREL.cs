/*
 * Edits the default values for one employee group in a Windows Forms dialog built on
 * ErfassungVorgaben. fillGUI reads a MitarbeitervorgabenVALBEREL into the controls, and setValues
 * writes the controls back into that same model object. Controls are created and filled only when
 * an application context exists. Most combos here are bound to lists of key/text pairs, so their
 * Value carries the enum key. Change handlers keep dependent controls in step while editing: the
 * start age limits the guarantee period list, and the chosen proposal copies its amount into the
 * read-only conversion field.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;

using Common_UI.Components;
using Common_UI.ApplicationImplementation.Base;

using Common_Base;
using Common_Base.Application;
using Common_Base.Enums;

using Common_Base_Calc;
using Common_Base_Calc.Types.Enums;

using EvraRia;
using EvraRia.Util;

using Common_Core;


using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;

using EvnoTo;

using ZaldeNor;

using EvnoTo.VALNENO.Model.Szenariodaten;
using Tool_UI.VALNENO.ApplicationFrames;

using DrateMex.CustomControls.Beitragserfassung;

namespace DrateMex.VALNENOCustom
{
	/// <summary>
	/// Summary description for UIErfassungVorgaben.
	/// </summary>
	public class ErfassungVorgabenVALBEREL : ErfassungVorgaben
    {
        /// <summary>
        /// InitializeComponent does not assign this container, so Dispose skips it while it is
        /// null.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private UltraLabel label6;
        private UltraLabel label8;
        /// <summary>
        /// fillGUI limits this editor to a window around the calculation date, and setValues casts
        /// its Value to DateTime.
        /// </summary>
        protected UltraDateTimeEditor deVersicherungsbeginn;
        private UltraLabel label12;
        private UltraLabel label11;
        private UltraLabel label10;
        /// <summary>
        /// Holds whole years and is rebuilt by setRangeRentengarantiezeit each time the start age
        /// changes.
        /// </summary>
        private UltraComboEditor cbRentengarantiezeit;
        /// <summary>
        /// Holds the ages 62 to 80 added in fillGUI; its ValueChanged handler rebuilds
        /// cbRentengarantiezeit.
        /// </summary>
        private UltraComboEditor cbRentenbeginnalter;
        /// <summary>
        /// This combo is disabled, read-only and bound to a single pair, so it only displays the
        /// variant, and setValues writes that same key back.
        /// </summary>
        private UltraComboEditor cbTarifVariante;
        private UltraGroupBox gbVorgabenAngebot;
        /// <summary>
        /// Picks which proposal amount is mirrored into neEntgeltumwandlung; its ValueChanged event
        /// is wired to cbVorgabeAngebotsbeitrag_SelectedIndexChanged.
        /// </summary>
        private UltraComboEditor cbVorgabeAngebotsbeitrag;
        private UltraLabel label13;
        /// <summary>
        /// fillGUI fills and selects this combo through BeitragsdynamikStateHandler, and setValues
        /// reads the selection back through the same handler.
        /// </summary>
        private UltraComboEditor cbBeitragsdynamik;
        /// <summary>
        /// The designer makes this field read-only; within this class it is set only by
        /// setEntgeltumwandlung.
        /// </summary>
        protected Common_UI.Components.Input.CurrencyInput neEntgeltumwandlung;
        private UltraLabel label14;
        private UltraLabel ultraLabel1;
        private UltraLabel ultraLabel3;
        /// <summary>
        /// When fillGUI sets Checked to a different value, CheckedChanged fires and writes that
        /// value straight back to the model.
        /// </summary>
        private UltraCheckEditor chkWeitergabe;
        private UltraLabel ultraLabel2;
        /// <summary>
        /// Bound in setVLUmwidmung to two VLUmwidmung keys.
        /// </summary>
        private UltraComboEditor cbVLUmwidmung;
        /// <summary>
        /// Bound in setAGVLZuschussProzent to three ProzentAGZuschussArt keys.
        /// </summary>
        private UltraComboEditor cbAGZuschussVLProzent;
        #region Controls
        #endregion

        #region ctor
        /// <summary>
        /// The group and the import flag go straight to the base constructor; this class keeps no
        /// state of its own besides its controls.
        /// </summary>
        public ErfassungVorgabenVALBEREL(MitarbeitergruppeVALBEREL mitarbeitervorgaben1, bool hasMitarbeiterImported)
            : base(mitarbeitervorgaben1, hasMitarbeiterImported)
        {
            // Without an application context no controls are created, so the form can be
            // constructed without one.
            if (AppContextProvider.getApplicationContext() != null)
            {
                // This also attaches every change handler of this class, so without a context none
                // of them are wired.
                this.InitializeComponent();
            }
        }
        #endregion

        #region Corbe Life Cycle Methods
        protected override void OnLoad(EventArgs e)
        {
            // fillGUI reads the calculation date from the application context, so both loading
            // steps run only when it exists.
            if (AppContextProvider.getApplicationContext() != null)
            {
                base.OnLoad(e);

                // This calls the override below, which itself starts with base.fillGUI.
                this.fillGUI();
            }
        }

        protected override void fillGUI()
        {
            // This runs before the proposal combo is set further down, whose change handler copies
            // from neVorschlag1 to neVorschlag3.
            base.fillGUI();

            // The cast assumes the group defaults held by the base class are of type
            // MitarbeitervorgabenVALBEREL.
            MitarbeitervorgabenVALBEREL mitarbeitervorgaben = (MitarbeitervorgabenVALBEREL)this.getMitarbeitervorgaben();

            //TarifVariante - fix GENERATION business
            List<KeyValuePair<ProduktVariante, string>> tarifVariante = new List<KeyValuePair<ProduktVariante, string>>();
            // With a single entry, the combo can show a selection only if the model's variant
            // equals this key.
            tarifVariante.Add(new KeyValuePair<ProduktVariante, string>(ProduktVariante.GB, "GENERATION business"));
            // DataSource must be set before Value, because Value is matched against the Key member
            // of the bound pairs.
            this.cbTarifVariante.DataSource = tarifVariante;

            this.cbTarifVariante.Value = mitarbeitervorgaben.getTarifVariante();

            //Versicherungsbeginn
            DateTimeJN berechnungsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            // Rebuilding the date from year, month and day drops any time of day, so MinDate and
            // MaxDate fall on whole days.
            berechnungsdatum = new DateTimeJN(berechnungsdatum.getYear(), berechnungsdatum.getMonth(), berechnungsdatum.getDay());
            // Insurance start may lie from three months before to one year after the calculation
            // date; for example, a calculation date of 15.05 allows 15.02 of the same year up to
            // 15.05 of the next year.
            DateTimeJN versiBeginnMin = berechnungsdatum.addMonths(-3);
            DateTimeJN versiBeginnMax = berechnungsdatum.addYears(1);

            this.deVersicherungsbeginn.MinDate = versiBeginnMin.getDateTime();
            this.deVersicherungsbeginn.MaxDate = versiBeginnMax.getDateTime();
            this.deVersicherungsbeginn.Value = mitarbeitervorgaben.getVersicherungsbeginn().getDateTime();

            //Rentenbeginnalter /-Garantiezeit
            //cbRentenbeginnalter ist nicht im ToolSetup einstellbar, deshalb wird der MinMax-Bereich direkt hier angegeben

            for (int i = 62; i <= 80; i++)
            {
                // Ages are added as boxed ints, so the (int) casts in the change handler and in
                // setValues receive one of these 19 entries.
                this.cbRentenbeginnalter.Items.Add(i);
            }
            this.cbRentenbeginnalter.Value = mitarbeitervorgaben.getRentenbeginnalter();
            // This rebuild uses the model age directly, so the guarantee list is filled even when
            // assigning Value above raises no change event.
            this.setRangeRentengarantiezeit(mitarbeitervorgaben.getRentenbeginnalter());

            //Vorgabe Angebotsbeitrag
            cbVorgabeAngebotsbeitrag.DataSource = Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(VorgabeAngebote));
            // Setting Value raises ValueChanged, which copies the chosen proposal amount into
            // neEntgeltumwandlung.
            this.cbVorgabeAngebotsbeitrag.Value = mitarbeitervorgaben.getVorgabeAngebote();

            this.chkWeitergabe.Checked = mitarbeitervorgaben.isWeitergabeSozialversicherungsersparnis();

            // The offered contribution increase options depend on whether the pension type is
            // LEISTUNGSORIENTIERT.
            BeitragsdynamikStateHandler.fillCombo(cbBeitragsdynamik, this.mitarbeitergruppe.getRententyp() == Rententyp.LEISTUNGSORIENTIERT);
            BeitragsdynamikStateHandler.selectValue(cbBeitragsdynamik, mitarbeitervorgaben.getBeitragsdynamik());

            // The list is bound before the model value is assigned, so the assignment can find its
            // key.
            this.setVLUmwidmung();
            this.cbVLUmwidmung.Value = mitarbeitervorgaben.getVLUmwidmung();

            // The model value must be one of the three listed keys, including None, to appear
            // selected.
            this.setAGVLZuschussProzent();
            this.cbAGZuschussVLProzent.Value = mitarbeitervorgaben.getProzentAGZuschussArt();
        }

        /// <summary>
        /// Binds the three employer-subsidy options. Because ValueMember is Key, the combo's Value
        /// is the ProzentAGZuschussArt that setValues casts back.
        /// </summary>
        private void setAGVLZuschussProzent()
        {
            // Items are cleared first so that binding a new DataSource does not mix with leftover
            // entries.
            this.cbAGZuschussVLProzent.Items.Clear();

            List<KeyValuePair<ProzentAGZuschussArt, string>> prozentZusch = new List<KeyValuePair<ProzentAGZuschussArt, string>>();

            prozentZusch.Add(new KeyValuePair<ProzentAGZuschussArt, string>(ProzentAGZuschussArt.VL_Gesamtbeitrag, "VL-Gesamtbeitrag"));
            prozentZusch.Add(new KeyValuePair<ProzentAGZuschussArt, string>(ProzentAGZuschussArt.VL_Arbeitnehmerbeitrag, "VL-Arbeitnehmerbeitrag"));
            // None is a real entry shown as "nein", so choosing no subsidy still gives the combo a
            // value to save.
            prozentZusch.Add(new KeyValuePair<ProzentAGZuschussArt, string>(ProzentAGZuschussArt.None, "nein"));

            this.cbAGZuschussVLProzent.DataSource = prozentZusch;

        }

        /// <summary>
        /// Offers two conversion forms and, unlike the subsidy list, no None entry.
        /// </summary>
        private void setVLUmwidmung()
        {
            this.cbVLUmwidmung.Items.Clear();

            List<KeyValuePair<VLUmwidmung, string>> vlUmwidmung = new List<KeyValuePair<VLUmwidmung, string>>();

            vlUmwidmung.Add(new KeyValuePair<VLUmwidmung, string>(VLUmwidmung.UMW_GE_ag_zuschuss, "bAV-Arbeitgeber-Zuschuss"));
            vlUmwidmung.Add(new KeyValuePair<VLUmwidmung, string>(VLUmwidmung.UMW_EK, "VL-Entgeltumwandlung"));

            this.cbVLUmwidmung.DataSource = vlUmwidmung;
        }

        /// <summary>
        /// A start age above 85 makes the loop add nothing, so the list stays empty.
        /// </summary>
        private void setRangeRentengarantiezeit(int rentenbeginnalter)
        {
            // The list is rebuilt on every change of the start age; without clearing it, the old
            // and new ranges would pile up.
            cbRentengarantiezeit.Items.Clear();
            // The guarantee period may run at most to age 85, so the list is 0 to 85 minus the
            // start age; for example, age 62 gives 0 to 23 years and age 80 gives 0 to 5.
            for (int i = 0; i <= 85 - rentenbeginnalter; i++)
            {
                this.cbRentengarantiezeit.Items.Add(i);
            }

            // The stored value is read from the model, not from the combo. For example, with 10
            // years stored and 20 picked in the dialog, changing the start age selects 10 again,
            // because the model only receives the pick in setValues.
            MitarbeitervorgabenVALBEREL mitarbeitervorgaben = (MitarbeitervorgabenVALBEREL)this.getMitarbeitervorgaben();
            // The stored guarantee period is re-selected after every rebuild, so it stays selected
            // only while it still lies inside the new range.
            this.cbRentengarantiezeit.Value = mitarbeitervorgaben.getRentengarantiezeit();
        }
        #endregion
        private void cbRentenbeginnalter_SelectedValueChanged(object sender, EventArgs e)
        {
            // This is wired to ValueChanged, so it also runs when fillGUI sets the start age from
            // the model. The guarantee list therefore always matches the selected age. The cast
            // assumes a value is selected.
            this.setRangeRentengarantiezeit((int)this.cbRentenbeginnalter.Value);
        }

        /// <summary>
        /// The name says SelectedIndexChanged, but InitializeComponent attaches this handler to
        /// ValueChanged.
        /// </summary>
        private void cbVorgabeAngebotsbeitrag_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.setEntgeltumwandlung();
        }

        /// <summary>
        /// This is called both from the combo's change handler and from the Validated handler of
        /// the three proposal inputs. As a result, neEntgeltumwandlung follows a new choice as well
        /// as an edited amount.
        /// </summary>
        private void setEntgeltumwandlung()
        {
            // The cast expects a VorgabeAngebote value. It runs on every change of the combo,
            // including the assignment from the model in fillGUI.
            VorgabeAngebote vorgabeAngebote = (VorgabeAngebote)this.cbVorgabeAngebotsbeitrag.Value;

            // Any other value leaves the shown conversion amount as it was.
            if (vorgabeAngebote == VorgabeAngebote.Vorschlag1)
            {
                this.neEntgeltumwandlung.Value = this.neVorschlag1.Value;
            }
            else if (vorgabeAngebote == VorgabeAngebote.Vorschlag2)
            {
                this.neEntgeltumwandlung.Value = this.neVorschlag2.Value;
            }
            else if (vorgabeAngebote == VorgabeAngebote.Vorschlag3)
            {
                this.neEntgeltumwandlung.Value = this.neVorschlag3.Value;
            }
        }

        #region Save
        /// <summary>
        /// Works as fillGUI in reverse: base.setValues runs first, and then each control of this
        /// class is written into the model object returned by getMitarbeitervorgaben.
        /// </summary>
        protected override void setValues()
        {
            base.setValues();

            MitarbeitervorgabenVALBEREL mitarbeitervorgaben = (MitarbeitervorgabenVALBEREL)this.getMitarbeitervorgaben();

            //TarifVariante ist fix auf GB
            mitarbeitervorgaben.setTarifVariante((ProduktVariante)this.cbTarifVariante.Value);

            //Versicherungsbeginn
            DateTimeJN versibeginn = new DateTimeJN();
            // The cast assumes the date editor holds a value; an empty editor would fail here.
            versibeginn.setDateTime((System.DateTime)this.deVersicherungsbeginn.Value);
            mitarbeitervorgaben.setVersicherungsbeginn(versibeginn);

            //Rentenbeginnalter
            mitarbeitervorgaben.setRentenbeginnalter((int)cbRentenbeginnalter.Value);
            // Both combos must have a selection when saving, because the int casts do not accept
            // an empty value.
            mitarbeitervorgaben.setRentengarantiezeit((int)cbRentengarantiezeit.Value);

            //Vorgabe Angebote
            mitarbeitervorgaben.setVorgabeAngebote((VorgabeAngebote)this.cbVorgabeAngebotsbeitrag.Value);

            //Weitergabe AG-Ersparnis
            mitarbeitervorgaben.setWeitergabeSozialversicherungsersparnis(this.chkWeitergabe.Checked);

            // dynamik
            mitarbeitervorgaben.setBeitragsdynamik(BeitragsdynamikStateHandler.getSelectedValue(this.cbBeitragsdynamik));

            // Saving requires a selection in each of the two VL combos, since their values are
            // cast directly to the enums.
            mitarbeitervorgaben.setVLUmwidmung((VLUmwidmung)this.cbVLUmwidmung.Value);

            mitarbeitervorgaben.setProzentAGZuschussArt((ProzentAGZuschussArt)this.cbAGZuschussVLProzent.Value);
        }
        #endregion

        /// <summary>
        /// All three proposal inputs share this handler, so an edited proposal amount is mirrored
        /// at once when its option is the selected one.
        /// </summary>
        private void neVorschlaege_Validated(object sender, EventArgs e)
        {
            this.setEntgeltumwandlung();
        }

        private void chkWeitergabe_CheckedChanged(object sender, EventArgs e)
        {
            MitarbeitervorgabenVALBEREL mitarbeitervorgaben = (MitarbeitervorgabenVALBEREL)this.getMitarbeitervorgaben();
            // The flag is written to the model on every toggle, not only when saving; setValues
            // writes it again.
            mitarbeitervorgaben.setWeitergabeSozialversicherungsersparnis(this.chkWeitergabe.Checked);
        }
        #region Dispose
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components is released only when disposing is true, which means an explicit Dispose
            // call and not finalization.
            if (disposing && components != null) components.Dispose();

            base.Dispose(disposing);
        }
        #endregion

        #region Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.deVersicherungsbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.cbTarifVariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbRentenbeginnalter = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbRentengarantiezeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.gbVorgabenAngebot = new Infragistics.Win.Misc.UltraGroupBox();
            this.neEntgeltumwandlung = new Common_UI.Components.Input.CurrencyInput();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.cbVorgabeAngebotsbeitrag = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBeitragsdynamik = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkWeitergabe = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbVLUmwidmung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbAGZuschussVLProzent = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel8.ClientArea.SuspendLayout();
            this.panel8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gbAllgemeineVorgaben)).BeginInit();
            this.gbAllgemeineVorgaben.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag3)).BeginInit();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag2)).BeginInit();
            this.panel10.ClientArea.SuspendLayout();
            this.panel10.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbVorgabenVorschlaege)).BeginInit();
            this.gbVorgabenVorschlaege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsdynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            this.panel6.ClientArea.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel7.ClientArea.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkUmwandlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberzuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberzuschuss)).BeginInit();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.deVersicherungsbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarifVariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnalter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentengarantiezeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbVorgabenAngebot)).BeginInit();
            this.gbVorgabenAngebot.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVorgabeAngebotsbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVLUmwidmung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAGZuschussVLProzent)).BeginInit();
            this.SuspendLayout();
            // 
            // panel5
            // 
            this.panel5.Location = new System.Drawing.Point(6, 97);
            this.panel5.Size = new System.Drawing.Size(419, 23);
            this.panel5.TabIndex = 5;
            // 
            // panel8
            // 
            // 
            // panel8.ClientArea
            // 
            this.panel8.ClientArea.Controls.Add(this.cbBeitragsdynamik);
            this.panel8.Location = new System.Drawing.Point(6, 124);
            this.panel8.Size = new System.Drawing.Size(406, 23);
            this.panel8.TabIndex = 8;
            // 
            // gbAllgemeineVorgaben
            // 
            this.gbAllgemeineVorgaben.Controls.Add(this.cbRentenbeginnalter);
            this.gbAllgemeineVorgaben.Controls.Add(this.label12);
            this.gbAllgemeineVorgaben.Controls.Add(this.label11);
            this.gbAllgemeineVorgaben.Controls.Add(this.label10);
            this.gbAllgemeineVorgaben.Controls.Add(this.cbRentengarantiezeit);
            this.gbAllgemeineVorgaben.Controls.Add(this.cbTarifVariante);
            this.gbAllgemeineVorgaben.Controls.Add(this.label8);
            this.gbAllgemeineVorgaben.Controls.Add(this.deVersicherungsbeginn);
            this.gbAllgemeineVorgaben.Controls.Add(this.label6);
            this.gbAllgemeineVorgaben.Location = new System.Drawing.Point(12, 38);
            this.gbAllgemeineVorgaben.Size = new System.Drawing.Size(406, 187);
            this.gbAllgemeineVorgaben.TabIndex = 0;
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.panel8, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.label6, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.deVersicherungsbeginn, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.label8, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.cbTarifVariante, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.cbRentengarantiezeit, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.label10, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.label11, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.label12, 0);
            this.gbAllgemeineVorgaben.Controls.SetChildIndex(this.cbRentenbeginnalter, 0);
            // 
            // panel2
            // 
            this.panel2.TabIndex = 12;
            // 
            // neVorschlag3
            // 
            this.neVorschlag3.TabIndex = 0;
            this.neVorschlag3.Validated += new System.EventHandler(this.neVorschlaege_Validated);
            // 
            // panel1
            // 
            this.panel1.TabIndex = 11;
            // 
            // neVorschlag2
            // 
            this.neVorschlag2.TabIndex = 0;
            this.neVorschlag2.Validated += new System.EventHandler(this.neVorschlaege_Validated);
            // 
            // panel10
            // 
            this.panel10.TabIndex = 10;
            // 
            // neVorschlag1
            // 
            this.neVorschlag1.TabIndex = 0;
            this.neVorschlag1.Validated += new System.EventHandler(this.neVorschlaege_Validated);
            // 
            // gbVorgabenVorschlaege
            // 
            this.gbVorgabenVorschlaege.Location = new System.Drawing.Point(12, 231);
            this.gbVorgabenVorschlaege.Size = new System.Drawing.Size(406, 89);
            this.gbVorgabenVorschlaege.TabIndex = 2;
            // 
            // neBeitragsdynamik
            // 
            this.neBeitragsdynamik.Location = new System.Drawing.Point(270, 0);
            this.neBeitragsdynamik.TabIndex = 0;
            this.neBeitragsdynamik.Visible = false;
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.cbAGZuschussVLProzent);
            this.ultraGroupBox1.Controls.Add(this.cbVLUmwidmung);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel2);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel3);
            this.ultraGroupBox1.Controls.Add(this.chkWeitergabe);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel1);
            this.ultraGroupBox1.Location = new System.Drawing.Point(427, 38);
            this.ultraGroupBox1.Size = new System.Drawing.Size(428, 187);
            this.ultraGroupBox1.TabIndex = 1;
            this.ultraGroupBox1.Controls.SetChildIndex(this.panel7, 0);
            this.ultraGroupBox1.Controls.SetChildIndex(this.panel6, 0);
            this.ultraGroupBox1.Controls.SetChildIndex(this.panel5, 0);
            this.ultraGroupBox1.Controls.SetChildIndex(this.ultraLabel1, 0);
            this.ultraGroupBox1.Controls.SetChildIndex(this.chkWeitergabe, 0);
            this.ultraGroupBox1.Controls.SetChildIndex(this.ultraLabel3, 0);
            this.ultraGroupBox1.Controls.SetChildIndex(this.ultraLabel2, 0);
            this.ultraGroupBox1.Controls.SetChildIndex(this.cbVLUmwidmung, 0);
            this.ultraGroupBox1.Controls.SetChildIndex(this.cbAGZuschussVLProzent, 0);
            // 
            // panel6
            // 
            this.panel6.Size = new System.Drawing.Size(419, 23);
            this.panel6.TabIndex = 6;
            // 
            // panel7
            // 
            this.panel7.Location = new System.Drawing.Point(6, 70);
            this.panel7.Size = new System.Drawing.Size(419, 23);
            this.panel7.TabIndex = 7;
            // 
            // chkUmwandlung
            // 
            this.chkUmwandlung.Location = new System.Drawing.Point(292, 5);
            this.chkUmwandlung.TabIndex = 0;
            // 
            // neProzentualerArbeitgeberzuschuss
            // 
            this.neProzentualerArbeitgeberzuschuss.Location = new System.Drawing.Point(292, 1);
            this.neProzentualerArbeitgeberzuschuss.TabIndex = 0;
            // 
            // neFixerArbeitgeberzuschuss
            // 
            this.neFixerArbeitgeberzuschuss.Location = new System.Drawing.Point(292, 1);
            this.neFixerArbeitgeberzuschuss.TabIndex = 0;
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(873, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(452, 337);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(326, 337);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 16);
            this.label6.Margin = new System.Windows.Forms.Padding(0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(223, 23);
            this.label6.TabIndex = 51;
            this.label6.Text = "Tarif-Variante";
            // 
            // deVersicherungsbeginn
            // 
            this.deVersicherungsbeginn.Location = new System.Drawing.Point(277, 45);
            this.deVersicherungsbeginn.Name = "deVersicherungsbeginn";
            this.deVersicherungsbeginn.Size = new System.Drawing.Size(121, 21);
            this.deVersicherungsbeginn.TabIndex = 1;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(6, 43);
            this.label8.Margin = new System.Windows.Forms.Padding(0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(223, 23);
            this.label8.TabIndex = 54;
            this.label8.Text = "Versicherungsbeginn";
            // 
            // cbTarifVariante
            // 
            this.cbTarifVariante.DisplayMember = "Value";
            this.cbTarifVariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbTarifVariante.Enabled = false;
            this.cbTarifVariante.Location = new System.Drawing.Point(198, 18);
            this.cbTarifVariante.Name = "cbTarifVariante";
            this.cbTarifVariante.ReadOnly = true;
            this.cbTarifVariante.Size = new System.Drawing.Size(200, 21);
            this.cbTarifVariante.TabIndex = 0;
            this.cbTarifVariante.ValueMember = "Key";
            // 
            // cbRentenbeginnalter
            // 
            this.cbRentenbeginnalter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginnalter.Location = new System.Drawing.Point(277, 71);
            this.cbRentenbeginnalter.Name = "cbRentenbeginnalter";
            this.cbRentenbeginnalter.Size = new System.Drawing.Size(58, 21);
            this.cbRentenbeginnalter.TabIndex = 2;
            this.cbRentenbeginnalter.ValueChanged += new System.EventHandler(this.cbRentenbeginnalter_SelectedValueChanged);
            // 
            // cbRentengarantiezeit
            // 
            this.cbRentengarantiezeit.DisplayMember = "Value";
            this.cbRentengarantiezeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentengarantiezeit.Location = new System.Drawing.Point(277, 98);
            this.cbRentengarantiezeit.Name = "cbRentengarantiezeit";
            this.cbRentengarantiezeit.Size = new System.Drawing.Size(58, 21);
            this.cbRentengarantiezeit.TabIndex = 3;
            this.cbRentengarantiezeit.ValueMember = "Key";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(6, 69);
            this.label10.Margin = new System.Windows.Forms.Padding(0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(223, 23);
            this.label10.TabIndex = 58;
            this.label10.Text = "Rentenbeginnalter";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(6, 96);
            this.label11.Margin = new System.Windows.Forms.Padding(0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(223, 23);
            this.label11.TabIndex = 59;
            this.label11.Text = "Rentengarantiezeit";
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(337, 96);
            this.label12.Margin = new System.Windows.Forms.Padding(0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(64, 23);
            this.label12.TabIndex = 4;
            this.label12.Text = "Jahre";
            // 
            // gbVorgabenAngebot
            // 
            this.gbVorgabenAngebot.Controls.Add(this.neEntgeltumwandlung);
            this.gbVorgabenAngebot.Controls.Add(this.label14);
            this.gbVorgabenAngebot.Controls.Add(this.cbVorgabeAngebotsbeitrag);
            this.gbVorgabenAngebot.Controls.Add(this.label13);
            this.gbVorgabenAngebot.Location = new System.Drawing.Point(427, 231);
            this.gbVorgabenAngebot.Name = "gbVorgabenAngebot";
            this.gbVorgabenAngebot.Size = new System.Drawing.Size(428, 89);
            this.gbVorgabenAngebot.TabIndex = 3;
            this.gbVorgabenAngebot.Text = "Vorgaben zum Angebot";
            // 
            // neEntgeltumwandlung
            // 
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neEntgeltumwandlung.Appearance = appearance34;
            this.neEntgeltumwandlung.AutoSize = false;
            this.neEntgeltumwandlung.Location = new System.Drawing.Point(298, 44);
            this.neEntgeltumwandlung.Margin = new System.Windows.Forms.Padding(0);
            this.neEntgeltumwandlung.Name = "neEntgeltumwandlung";
            this.neEntgeltumwandlung.PromptChar = ' ';
            this.neEntgeltumwandlung.ReadOnly = true;
            this.neEntgeltumwandlung.Size = new System.Drawing.Size(121, 20);
            this.neEntgeltumwandlung.TabIndex = 1;
            this.neEntgeltumwandlung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(6, 42);
            this.label14.Margin = new System.Windows.Forms.Padding(0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(267, 23);
            this.label14.TabIndex = 50;
            this.label14.Text = "Entgeltumwandlung pro Monat";
            // 
            // cbVorgabeAngebotsbeitrag
            // 
            this.cbVorgabeAngebotsbeitrag.DisplayMember = "Value";
            this.cbVorgabeAngebotsbeitrag.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbVorgabeAngebotsbeitrag.Location = new System.Drawing.Point(268, 18);
            this.cbVorgabeAngebotsbeitrag.Name = "cbVorgabeAngebotsbeitrag";
            this.cbVorgabeAngebotsbeitrag.Size = new System.Drawing.Size(151, 21);
            this.cbVorgabeAngebotsbeitrag.TabIndex = 0;
            this.cbVorgabeAngebotsbeitrag.ValueMember = "Key";
            this.cbVorgabeAngebotsbeitrag.ValueChanged += new System.EventHandler(this.cbVorgabeAngebotsbeitrag_SelectedIndexChanged);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(6, 16);
            this.label13.Margin = new System.Windows.Forms.Padding(0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(223, 23);
            this.label13.TabIndex = 61;
            this.label13.Text = "Vorgabe Angebotsbeitrag";
            // 
            // cbBeitragsdynamik
            // 
            this.cbBeitragsdynamik.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "0 %";
            valueListItem1.DisplayText = "0 %";
            valueListItem2.DataValue = "3 %";
            valueListItem2.DisplayText = "3 %";
            valueListItem3.DataValue = "5 %";
            valueListItem3.DisplayText = "5 %";
            valueListItem4.DataValue = "7 %";
            valueListItem4.DisplayText = "7 %";
            this.cbBeitragsdynamik.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3,
            valueListItem4});
            this.cbBeitragsdynamik.Location = new System.Drawing.Point(270, 0);
            this.cbBeitragsdynamik.Name = "cbBeitragsdynamik";
            this.cbBeitragsdynamik.Size = new System.Drawing.Size(58, 21);
            this.cbBeitragsdynamik.TabIndex = 1;
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(6, 43);
            this.ultraLabel1.Margin = new System.Windows.Forms.Padding(0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(267, 27);
            this.ultraLabel1.TabIndex = 51;
            this.ultraLabel1.Text = "Arbeitgeberzuschuss in % auf VL-Umwandlung";
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.Location = new System.Drawing.Point(6, 153);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(367, 22);
            this.ultraLabel3.TabIndex = 312;
            this.ultraLabel3.Text = "Sozialversicherungsersparnis des Arbeitgebers als Zuschuss";
            // 
            // chkWeitergabe
            // 
            this.chkWeitergabe.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWeitergabe.Location = new System.Drawing.Point(400, 154);
            this.chkWeitergabe.Name = "chkWeitergabe";
            this.chkWeitergabe.Size = new System.Drawing.Size(15, 22);
            this.chkWeitergabe.TabIndex = 2;
            this.chkWeitergabe.CheckedChanged += new System.EventHandler(this.chkWeitergabe_CheckedChanged);
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.Location = new System.Drawing.Point(6, 119);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(206, 34);
            this.ultraLabel2.TabIndex = 313;
            this.ultraLabel2.Text = "Umwandlungsform eines VL-Arbeitgeber-Beitrags";
            // 
            // cbVLUmwidmung
            // 
            this.cbVLUmwidmung.DisplayMember = "Value";
            this.cbVLUmwidmung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbVLUmwidmung.Location = new System.Drawing.Point(226, 125);
            this.cbVLUmwidmung.Name = "cbVLUmwidmung";
            this.cbVLUmwidmung.Size = new System.Drawing.Size(193, 21);
            this.cbVLUmwidmung.TabIndex = 1;
            this.cbVLUmwidmung.ValueMember = "Key";
            // 
            // cbAGZuschussVLProzent
            // 
            this.cbAGZuschussVLProzent.DisplayMember = "Value";
            this.cbAGZuschussVLProzent.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAGZuschussVLProzent.Location = new System.Drawing.Point(276, 45);
            this.cbAGZuschussVLProzent.Name = "cbAGZuschussVLProzent";
            this.cbAGZuschussVLProzent.Size = new System.Drawing.Size(143, 21);
            this.cbAGZuschussVLProzent.TabIndex = 0;
            this.cbAGZuschussVLProzent.ValueMember = "Key";
            // 
            // ErfassungVorgabenVALBEREL
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(873, 366);
            this.Controls.Add(this.gbVorgabenAngebot);
            this.Name = "ErfassungVorgabenVALBEREL";
            this.Controls.SetChildIndex(this.ultraGroupBox1, 0);
            this.Controls.SetChildIndex(this.gbAllgemeineVorgaben, 0);
            this.Controls.SetChildIndex(this.gbVorgabenVorschlaege, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.gbVorgabenAngebot, 0);
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ClientArea.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel8.ClientArea.ResumeLayout(false);
            this.panel8.ClientArea.PerformLayout();
            this.panel8.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gbAllgemeineVorgaben)).EndInit();
            this.gbAllgemeineVorgaben.ResumeLayout(false);
            this.gbAllgemeineVorgaben.PerformLayout();
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ClientArea.PerformLayout();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag3)).EndInit();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ClientArea.PerformLayout();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag2)).EndInit();
            this.panel10.ClientArea.ResumeLayout(false);
            this.panel10.ClientArea.PerformLayout();
            this.panel10.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neVorschlag1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbVorgabenVorschlaege)).EndInit();
            this.gbVorgabenVorschlaege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitragsdynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            this.panel6.ClientArea.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel7.ClientArea.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkUmwandlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerArbeitgeberzuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberzuschuss)).EndInit();
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.deVersicherungsbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarifVariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnalter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentengarantiezeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbVorgabenAngebot)).EndInit();
            this.gbVorgabenAngebot.ResumeLayout(false);
            this.gbVorgabenAngebot.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVorgabeAngebotsbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitergabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVLUmwidmung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAGZuschussVLProzent)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
	}
}
