/*
 * Edits the retirement benefit defaults for one insured person in a group scenario: start of
 * insurance, retirement start age, guarantee period, contribution growth and the BU add-ons.
 * setData must run first. It stores the customer, the person key and the proposal index, looks up
 * the tariff object, builds the fixed choice lists and then calls fillGUI. fillGUI copies the
 * model into the controls with the updating flag raised. Each change handler writes one value back
 * into the tariff object or the person's base data and then calls fireUpdateGUI.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

using Common_UI.ApplicationImplementation.Base;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using SyraNor.Quotes.QuariNia;
using Common_Core.Model.Basic;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using Common_Base.Config;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using EvnoTo.Model.Basic;
using DrateMex.CustomControls.Beitragserfassung;
using DrateMex.BAVGRCustom;
using EvnoTo.Common;
using SyraNor.Quotes.QuariNia.Benefits;
using EvraRia.Collection.Interfaces;
using Common_Base.Enums;
using EvraRia.Collection;

namespace DrateMex.VALNENOCustom
{
    public class UCbAVLeistungenVorgabenVALNENO : UIBasisControl
    {
        private BAVGRSzenarioCL szenario;
        private Kunde kunde;
        private VIPA vipa;
        /// <summary>
        /// Proposal index used to pick the selected pension route, and for fund-linked variants
        /// also the tariff object.
        /// </summary>
        private int vorschlag;
        private PersonBAVGRCL personBavgrcl;
        /// <summary>
        /// The tariff object that every handler reads from and writes to. It is null until setData
        /// has run, so the handlers depend on setData having run first.
        /// </summary>
        private TarifObjectVALBEREL tarifObjectValberel;

        /// <summary>
        /// Raised while fillGUI writes into the controls. The change handlers return at once while
        /// it is set, so filling the controls never writes back into the model.
        /// </summary>
        private bool updating = false;

        private System.ComponentModel.IContainer components = null;

        public UCbAVLeistungenVorgabenVALNENO()
        {
            InitializeComponent();
            AppContextProvider.getApplicationContext();
        }

        public void setData(Kunde kunde1, VIPA vipa1, int vorschlag1)
        {
            // Without an application context there is no calculation date, so the control stays
            // empty and the fields stay null.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            #region Tarifvarianten

            List<KeyValuePair<ProduktVariante, String>> values = new List<KeyValuePair<ProduktVariante, string>>();
            values.Add(new KeyValuePair<ProduktVariante, String>(ProduktVariante.GENERATION_business, "GENERATION business"));

            // This is assigned before szenario is set on the first call. If ValueChanged fires
            // here, cbTarifVariante_SelectedIndexChanged returns early because of its null check
            // on szenario.
            cbTarifVariante.DataSource = values;
            #endregion

            #region Versicherungsbeginn
            DateTimeJN now = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            // Rebuilds the date from year, month and day alone, so the date limits below fall on
            // whole days.
            now = new DateTimeJN(now.getYear(), now.getMonth(), now.getDay());
            // The insurance start may lie at most three months before and one year after the
            // calculation date.
            DateTimeJN min = now.addMonths(-3);
            DateTimeJN max = now.addYears(1);
            deVersicherungsbeginn.MinDate = min.getDateTime();
            deVersicherungsbeginn.MaxDate = max.getDateTime();
            #endregion
            #region Partsurrender editieren
            IListJN<KeyValuePairJN<System.Enum, string>> availablePartsurrenders = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Partsurrender));
            KeyValuePairJN<Enum, string> editedPartsurrenderKVP;
            foreach (KeyValuePairJN<Enum, string> partsurrenderKVP in availablePartsurrenders)
            {
                editedPartsurrenderKVP = new KeyValuePairJN<Enum, string>(partsurrenderKVP.Key, partsurrenderKVP.Value);
                if ((Partsurrender)editedPartsurrenderKVP.Key == Partsurrender.DP)
                {
                    editedPartsurrenderKVP.Value = "DP";
                    partsurrenderKVP.Value = "Gruppentarif / DP";
                }
            }
            #endregion

            kunde = kunde1;
            vipa = vipa1;
            vorschlag = vorschlag1;
            szenario = (BAVGRSzenarioCL)kunde.getSzenario();
            this.personBavgrcl = szenario.getPersonBAVGRCL(vipa);
            // Non-fund-linked variants always use tariff object 1; only the fund-linked variant
            // uses the object for the current proposal.
            if (personBavgrcl.getBAVGR2Variante() != BAVGR2Variante.FONDSGEBUNDEN)
            {
                this.tarifObjectValberel = personBavgrcl.getTarifObjectVALBEREL(1);
            }
            else
            {
                this.tarifObjectValberel = personBavgrcl.getTarifObjectVALBEREL(vorschlag);
            }
            

            #region Rentenbeginnalter
            // The lowest age is the program minimum or the age reached in the year after the
            // calculation year, whichever is higher. Example: year difference 60 gives 61, and a
            // program minimum of 62 makes the list start at 62.
            int minAlter = Math.Max(kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - kunde.getPerson(vipa).getGeburtsdatum().getYear() + 1);
            int maxAlter = kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

            cbRentenbeginnalter.Items.Clear();
            // Inclusive range; if minAlter exceeds maxAlter the list stays empty.
            for (int i = minAlter; i <= maxAlter; i++)
            {
                cbRentenbeginnalter.Items.Add(i);
            }
            #endregion

            fillGUI();
        }



        public override void fillGUI()
        {
            // Prevents re-entry when a control value set below triggers another refresh.
            if (updating)
            {
                return;
            }

            updating = true;
            base.fillGUI();
            #region Rententyp
            lblRententyp.Text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag));
            // Setting values here does not write to the model, because the handlers see updating
            // and return.
            cbTarifVariante.Value = tarifObjectValberel.getProduktVariante();
            #endregion

            #region Beitragsdynamik
            // The designer items are replaced here; the fund-linked route gets a different set of
            // growth options from BeitragsdynamikStateHandler.
            cbBeitragsdynamik.Items.Clear();
            if (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag) == Rententyp.FONDSGEBUNDEN)
            {
                BeitragsdynamikStateHandler.fillCombo(cbBeitragsdynamik, true);
            }
            else
            {
                BeitragsdynamikStateHandler.fillCombo(cbBeitragsdynamik, false);
            }
            BeitragsdynamikStateHandler.selectValue(cbBeitragsdynamik, tarifObjectValberel.getValideBeitragsdynamik(szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag)));
            #endregion

            #region Rentenbeginn
            cbRentenbeginnalter.Value = kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(vipa);

            #endregion
            #region Rentengarantiezeit
            // The guarantee list depends on the start age, so it is rebuilt before its value is
            // selected.
            fillRangeRentengarantiezeit(kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(vipa));
            cbRentengarantiezeit.Value = tarifObjectValberel.getValideRentengarantiezeit(kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(vipa));

            #endregion
            #region Zusatzausstattung
            // Angebot anzeigen wenn 
            //if tarifvariante Gen business && Rentenbeginn bis 67
            if (
                (
                    tarifObjectValberel.getProduktVariante() == ProduktVariante.GENERATION_business && kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(vipa) <= 67
                )
            )
            {
                chkIsBU.Visible = true;
                btnZusatzoptionen.Visible = true;
            }
            else
            {
                chkIsBU.Visible = false;
                btnZusatzoptionen.Visible = false;
                tarifObjectValberel.setHatBU(false);
            }

            // Past age 50 at insurance start, both BU checkboxes and the button are hidden and
            // both flags are cleared, whatever the check above decided.
            if (kunde.getPerson(vipa).getAlterExakt(tarifObjectValberel.getVersicherungsbeginn()) > 50)
            {
                chkIsBU.Visible = false;
                chkBefreiungBU.Visible = false;
                btnZusatzoptionen.Visible = false;
                tarifObjectValberel.setHatBU(false);
                tarifObjectValberel.setBeitragsBefreiungBU(false);
            }
            chkIsBU.Checked = tarifObjectValberel.getHatBU();
            // Having BU forces the premium waiver on and locks it; without BU the waiver follows
            // the model and can be edited.
            if (chkIsBU.Checked)
            {
                chkBefreiungBU.Checked = true;
                chkBefreiungBU.Enabled = false;
            }
            else
            {
                chkBefreiungBU.Enabled = true;
                chkBefreiungBU.Checked = tarifObjectValberel.isBeitragsBefreiungBU();
            }
            btnZusatzoptionen.Enabled = chkIsBU.Checked || chkBefreiungBU.Checked;
            #endregion


            // Shows the validated begin date rather than the raw stored one.
            deVersicherungsbeginn.Value = tarifObjectValberel.getValidVersicherungsbeginn(tarifObjectValberel.getVersicherungsbeginn()).getDateTime();


            updating = false;
        }

        private void fillRangeRentengarantiezeit(int rentenbeginnalter)
        {
            // The guarantee period is limited so that it ends by age 85. Example: start age 65
            // gives choices 0 to 20, which is 21 entries.
            int maximaleRentengarantiezeit = 85 - rentenbeginnalter;
            cbRentengarantiezeit.Items.Clear();
            for (int i = 0; i <= maximaleRentengarantiezeit; i++)
            {
                cbRentengarantiezeit.Items.Add(i);
            }
        }

        private void cbBeitragsdynamik_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // The selected rate is compared as an exact decimal. Any rate not listed below updates
            // only BeitragsDynamik and leaves both indexations as they were.
            decimal beitragsdynamik = BeitragsdynamikStateHandler.getSelectedValue(cbBeitragsdynamik);
            tarifObjectValberel.setBeitragsDynamik(beitragsdynamik);
            if (beitragsdynamik == +0.0000m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.Zero__pct);
                tarifObjectValberel.setWOPIndexation(SyraNor.Quotes.QuariNia.Enums.WOPIndexation.None);
            }
            else if (beitragsdynamik == +0.0300m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.Three__pct);
                tarifObjectValberel.setWOPIndexation(SyraNor.Quotes.QuariNia.Enums.WOPIndexation.None);
            }
            else if (beitragsdynamik == +0.0500m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.Five__pct);
                tarifObjectValberel.setWOPIndexation(SyraNor.Quotes.QuariNia.Enums.WOPIndexation.None);
            }
            else if (beitragsdynamik == +0.0700m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.Seven__pct);
                tarifObjectValberel.setWOPIndexation(SyraNor.Quotes.QuariNia.Enums.WOPIndexation.None);
            }
            else if (beitragsdynamik == +0.1000m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.Ten__pct);
                tarifObjectValberel.setWOPIndexation(SyraNor.Quotes.QuariNia.Enums.WOPIndexation.None);
            }
            else if (beitragsdynamik == +0.0175m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.INDIVIDUAL);
                tarifObjectValberel.setWOPIndexation(SyraNor.Quotes.QuariNia.Enums.WOPIndexation.INDIVIDUAL);
            }
            this.fireUpdateGUI();
        }

        private void cbTarifVariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.szenario == null)
            {
                return;
            }
            if (updating)
            {
                return;
            }

            // The combo's ValueMember is Key, so Value holds the ProduktVariante from the list
            // built in setData.
            ProduktVariante value = (ProduktVariante)cbTarifVariante.Value;
            tarifObjectValberel.setProduktVariante(value);
            // Any variant change drops BU, so the add-ons must be chosen again.
            tarifObjectValberel.setHatBU(false);
            // GENERATION_STEP_UP is not left with partsurrender DP; it is moved to VP.
            if (value == ProduktVariante.GENERATION_STEP_UP && tarifObjectValberel.getPartsurrender() == Partsurrender.DP)
            {
                tarifObjectValberel.setPartsurrender(Partsurrender.VP);
            }


            this.fireUpdateGUI();
        }

        private void cbRentenbeginnalter_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            setRentenbeginnAlterDependentData();

            this.fireUpdateGUI();
        }

        /// <summary>
        /// Expects both the start age combo and the guarantee combo to hold a value, because both
        /// are cast to int.
        /// </summary>
        private void setRentenbeginnAlterDependentData()
        {
            int value = (int)cbRentenbeginnalter.Value;
            // Same 67 limit that fillGUI uses to hide the BU options.
            if (value > 67)
            {
                tarifObjectValberel.setHatBU(false);
            }
            tarifObjectValberel.setClaimEndAge(value);
            // The age is written to the base data before the guarantee period is re-applied,
            // because that call reads the age back through getGrunddatenOutputs.
            kunde.getPerson(vipa).getGrunddaten().setRentenbeginnAlterVALBEREL(value);

            int intValue = (int)cbRentengarantiezeit.Value;
            tarifObjectValberel.setzteRentengarantiezeit(intValue, kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(vipa));
        }

        private void cbRentengarantiezeit_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            int value = (int)cbRentengarantiezeit.Value;

            tarifObjectValberel.setzteRentengarantiezeit(value, kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(vipa));

            this.fireUpdateGUI();
        }

        /// <summary>
        /// Runs on Validated, so the date is taken only when the editor loses focus after
        /// validation, not on every keystroke.
        /// </summary>
        private void deVersicherungsbeginn_Validated(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            DateTimeJN value = new DateTimeJN();
            value.setDateTime((DateTime)this.deVersicherungsbeginn.Value);
            // Only a date that differs from the current valid begin is stored, and it passes
            // through getValidVersicherungsbeginn first.
            if (!value.Equals(tarifObjectValberel.getValidVersicherungsbeginn(tarifObjectValberel.getVersicherungsbeginn())))
            {
                tarifObjectValberel.setVersicherungsbeginn(tarifObjectValberel.getValidVersicherungsbeginn(value));
            }

            this.fireUpdateGUI();
        }

        private void btnZusatzoptionen_Click(object sender, EventArgs e)
        {
            DialogResult userDecision = openZusatzoptionen(false);
            // Data change is raised on the scenario before the GUI update, because the dialog may
            // have changed the tariff object.
            this.szenario.raiseDataChange();
            this.fireUpdateGUI();
        }

        private DialogResult openZusatzoptionen(bool isNewBU)
        {
            // For a new BU the current start age and guarantee period are pushed into the model
            // first, so the dialog gets up-to-date values.
            if (isNewBU)
            {
                this.setRentenbeginnAlterDependentData();
            }
            BUZusatzoptionenForm form = new BUZusatzoptionenForm();
            form.SetData(tarifObjectValberel,
                isNewBU,
                kunde.getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(vipa),
                vipa,
                kunde,
                szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag)
                );
            return form.ShowDialog();
        }

        private void chkIsBU_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // Checking the box opens the dialog in new-BU mode. Only OK turns on both BU and the
            // premium waiver. Cancel or unchecking clears both, and the next fillGUI resets
            // chkIsBU from getHatBU.
            if (chkIsBU.Checked && DialogResult.OK == openZusatzoptionen(true))
            {
                tarifObjectValberel.setHatBU(true);
                tarifObjectValberel.setBeitragsBefreiungBU(true);
            }
            else
            {
                tarifObjectValberel.setHatBU(false);
                tarifObjectValberel.setBeitragsBefreiungBU(false);
            }
            this.fireUpdateGUI();
        }

        private void chkBefreiungBU_CheckedChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // For GENERATION_business, turning on the waiver needs OK in the add-on dialog. Every
            // other variant stores the checkbox state directly.
            switch (tarifObjectValberel.getProduktVariante())
            {
                case ProduktVariante.GENERATION_business:

                    if (chkBefreiungBU.Checked && DialogResult.OK == openZusatzoptionen(false))
                    {
                        tarifObjectValberel.setBeitragsBefreiungBU(true);
                    }
                    else
                    {
                        tarifObjectValberel.setBeitragsBefreiungBU(false);
                    }
                    break;
                default:
                    tarifObjectValberel.setBeitragsBefreiungBU(chkBefreiungBU.Checked);
                    break;
            }

            this.fireUpdateGUI();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            this.lblRententyp = new Infragistics.Win.Misc.UltraLabel();
            this.cbBeitragsdynamik = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbRentenbeginnalter = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.deVersicherungsbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.cbRentengarantiezeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbTarifVariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.chkIsBU = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.btnZusatzoptionen = new Infragistics.Win.Misc.UltraButton();
            this.chkBefreiungBU = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnalter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.deVersicherungsbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentengarantiezeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarifVariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkIsBU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBefreiungBU)).BeginInit();
            this.SuspendLayout();
            // 
            // lblRententyp
            // 
            this.lblRententyp.Location = new System.Drawing.Point(28, 0);
            this.lblRententyp.Margin = new System.Windows.Forms.Padding(0);
            this.lblRententyp.Name = "lblRententyp";
            this.lblRententyp.Size = new System.Drawing.Size(200, 23);
            this.lblRententyp.TabIndex = 371;
            this.lblRententyp.Text = "Tarif-Variante";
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
            valueListItem5.DataValue = "BBG";
            valueListItem5.DisplayText = "BBG";
            valueListItem6.DataValue = "10 %";
            valueListItem6.DisplayText = "10 %";
            this.cbBeitragsdynamik.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3,
            valueListItem4,
            valueListItem5,
            valueListItem6});
            this.cbBeitragsdynamik.Location = new System.Drawing.Point(28, 132);
            this.cbBeitragsdynamik.Name = "cbBeitragsdynamik";
            this.cbBeitragsdynamik.Size = new System.Drawing.Size(58, 21);
            this.cbBeitragsdynamik.TabIndex = 368;
            this.cbBeitragsdynamik.ValueChanged += new System.EventHandler(this.cbBeitragsdynamik_SelectedIndexChanged);
            // 
            // cbRentenbeginnalter
            // 
            this.cbRentenbeginnalter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginnalter.Location = new System.Drawing.Point(28, 79);
            this.cbRentenbeginnalter.Name = "cbRentenbeginnalter";
            this.cbRentenbeginnalter.Size = new System.Drawing.Size(58, 21);
            this.cbRentenbeginnalter.TabIndex = 365;
            this.cbRentenbeginnalter.ValueChanged += new System.EventHandler(this.cbRentenbeginnalter_SelectedIndexChanged);
            // 
            // deVersicherungsbeginn
            // 
            this.deVersicherungsbeginn.Location = new System.Drawing.Point(28, 53);
            this.deVersicherungsbeginn.Name = "deVersicherungsbeginn";
            this.deVersicherungsbeginn.Size = new System.Drawing.Size(96, 21);
            this.deVersicherungsbeginn.TabIndex = 364;
            this.deVersicherungsbeginn.Validated += new System.EventHandler(this.deVersicherungsbeginn_Validated);
            // 
            // cbRentengarantiezeit
            // 
            this.cbRentengarantiezeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentengarantiezeit.Location = new System.Drawing.Point(28, 105);
            this.cbRentengarantiezeit.Name = "cbRentengarantiezeit";
            this.cbRentengarantiezeit.Size = new System.Drawing.Size(58, 21);
            this.cbRentengarantiezeit.TabIndex = 367;
            this.cbRentengarantiezeit.ValueChanged += new System.EventHandler(this.cbRentengarantiezeit_SelectedIndexChanged);
            // 
            // cbTarifVariante
            // 
            this.cbTarifVariante.DisplayMember = "Value";
            this.cbTarifVariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbTarifVariante.Enabled = false;
            this.cbTarifVariante.Location = new System.Drawing.Point(28, 26);
            this.cbTarifVariante.Name = "cbTarifVariante";
            this.cbTarifVariante.ReadOnly = true;
            this.cbTarifVariante.Size = new System.Drawing.Size(200, 21);
            this.cbTarifVariante.TabIndex = 363;
            this.cbTarifVariante.ValueMember = "Key";
            this.cbTarifVariante.ValueChanged += new System.EventHandler(this.cbTarifVariante_SelectedIndexChanged);
            // 
            // chkIsBU
            // 
            this.chkIsBU.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkIsBU.Location = new System.Drawing.Point(28, 155);
            this.chkIsBU.Name = "chkIsBU";
            this.chkIsBU.Size = new System.Drawing.Size(15, 22);
            this.chkIsBU.TabIndex = 377;
            this.chkIsBU.CheckedChanged += new System.EventHandler(this.chkIsBU_CheckedChanged);
            // 
            // btnZusatzoptionen
            // 
            this.btnZusatzoptionen.BackColorInternal = System.Drawing.Color.White;
            this.btnZusatzoptionen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnZusatzoptionen.Enabled = false;
            this.btnZusatzoptionen.Location = new System.Drawing.Point(74, 159);
            this.btnZusatzoptionen.Name = "btnZusatzoptionen";
            this.btnZusatzoptionen.Size = new System.Drawing.Size(164, 27);
            this.btnZusatzoptionen.TabIndex = 376;
            this.btnZusatzoptionen.TabStop = false;
            this.btnZusatzoptionen.Tag = "buttonDefault";
            this.btnZusatzoptionen.Text = "Zusatzoptionen";
            this.btnZusatzoptionen.Click += new System.EventHandler(this.btnZusatzoptionen_Click);
            // 
            // chkBefreiungBU
            // 
            this.chkBefreiungBU.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBefreiungBU.Location = new System.Drawing.Point(28, 173);
            this.chkBefreiungBU.Name = "chkBefreiungBU";
            this.chkBefreiungBU.Size = new System.Drawing.Size(15, 22);
            this.chkBefreiungBU.TabIndex = 375;
            this.chkBefreiungBU.CheckedChanged += new System.EventHandler(this.chkBefreiungBU_CheckedChanged);
            // 
            // UCbAVLeistungenVorgabenVALNENO
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.chkIsBU);
            this.Controls.Add(this.btnZusatzoptionen);
            this.Controls.Add(this.chkBefreiungBU);
            this.Controls.Add(this.lblRententyp);
            this.Controls.Add(this.cbBeitragsdynamik);
            this.Controls.Add(this.cbRentenbeginnalter);
            this.Controls.Add(this.deVersicherungsbeginn);
            this.Controls.Add(this.cbTarifVariante);
            this.Controls.Add(this.cbRentengarantiezeit);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCbAVLeistungenVorgabenVALNENO";
            this.Size = new System.Drawing.Size(357, 195);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnalter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.deVersicherungsbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentengarantiezeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarifVariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkIsBU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBefreiungBU)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblRententyp;
        /// <summary>
        /// Its designer items are cleared and refilled by fillGUI through
        /// BeitragsdynamikStateHandler.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsdynamik;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginnalter;
        /// <summary>
        /// Protected, unlike the other controls, so subclasses can reach the date editor.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deVersicherungsbeginn;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentengarantiezeit;
        /// <summary>
        /// Disabled and read-only in the designer, so the variant can only be set from code.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbTarifVariante;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkIsBU;

        private Infragistics.Win.Misc.UltraButton btnZusatzoptionen;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBefreiungBU;
    }

}
