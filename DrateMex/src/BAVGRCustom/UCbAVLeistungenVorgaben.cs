/*
 * A settings panel for one insured person's retirement-pension offer: it shows and edits the
 * values of a single tariff object, such as insurance start, retirement age, guarantee period,
 * contribution dynamics, assumed growth and disability options. The parent form must call setData
 * first, because it picks the scenario, the person and the tariff object that every handler later
 * writes to. fillGUI copies the tariff object into the controls while the updating flag is set, so
 * the change events this raises return early instead of writing back. Each handler stores the
 * user's change in the tariff object (some also in the customer's base data), then calls
 * fireUpdateGUI.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using Infragistics.Win;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.Common;
using EvnoTo.Model.Basic;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using DrateMex.CustomControls.Beitragserfassung;
using SyraNor.Quotes.QuariNia.Benefits;
using SyraNor.Quotes.QuariNia.Enums;
using Tool_Core.BAVGR2.Model.SzenarioDaten;

namespace DrateMex.BAVGRCustom
{
    
    public class UCbAVLeistungenVorgaben : UIBasisControl
    {
        private BAVGRSzenarioCL szenario;
        private Kunde kunde;
        private VIPA vipa;
        /// <summary>
        /// Offer index passed in by setData; it chooses the retirement path and, for the joint
        /// model calculation, which tariff object is edited.
        /// </summary>
        private int vorschlag;
        private PersonBAVGRCL personBavgrcl;
        private TarifObjectVALBEREL tarifObjectValberel;
        /// <summary>
        /// Set for the length of fillGUI, so handlers return early while values are pushed into the
        /// controls programmatically.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Copy of the surrender options list in which the DP entry is labelled just "DP"; it is
        /// only built in the constructor.
        /// </summary>
        private IListJN<KeyValuePairJN<System.Enum, string>> valuesOfGRP;
        /// <summary>
        /// Surrender options shown in cbBerechunungssystem; the constructor relabels its DP entry
        /// in place.
        /// </summary>
        private IListJN<KeyValuePairJN<System.Enum, string>> valuesOfGNB;

        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraLabel lblRententyp;
        protected Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbWertentwicklung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBefreiungBU;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsdynamik;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginnalter;
        protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deVersicherungsbeginn;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbTarifVariante;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentengarantiezeit;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBerechunungssystem;
        private Infragistics.Win.Misc.UltraButton btnZusatzoptionen;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkIsBU;

        public UCbAVLeistungenVorgaben()
        {
            InitializeComponent();

            // Without an application context the rest cannot run (no calculation date), so the
            // control stays with its designer defaults.
            if (AppContextProvider.getApplicationContext() == null) return;

            var tarifvariantenTyp = new List<KeyValuePair<ProduktVariante, string>>();
            tarifvariantenTyp.Add(new KeyValuePair<ProduktVariante, string>(ProduktVariante.GENERATIONBUSINESS, "GENERATION business"));
            cbTarifVariante.DataSource = tarifvariantenTyp;

            
            DateTimeJN heute = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            // Rebuilds the date from year, month and day alone, so the limits below start from a
            // whole day.
            heute = new DateTimeJN(heute.getYear(), heute.getMonth(), heute.getDay());
            // Insurance start may lie up to three months before and one year after the calculation
            // date; e.g. a calculation date of the 15th of a month allows the 15th three months
            // earlier through the 15th of the same month a year later.
            DateTimeJN minDate = heute.addMonths(-3);
            DateTimeJN maxDate = heute.addYears(1);
            

            deVersicherungsbeginn.MinDate = minDate.getDateTime();
            deVersicherungsbeginn.MaxDate = maxDate.getDateTime();
            
            valuesOfGNB = Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Partsurrender));
            
            {
                valuesOfGRP = new ListJN<KeyValuePairJN<System.Enum, string>>();
                foreach (var ep in valuesOfGNB)
                {
                    // A new pair is built for each entry, so renaming nep does not touch
                    // valuesOfGNB, while ep.Value changes the entry already in valuesOfGNB.
                    KeyValuePairJN<System.Enum, string> nep = new KeyValuePairJN<System.Enum, string>(ep.Key, ep.Value);
                    if ((Partsurrender)nep.Key == Partsurrender.DP)
                    {
                        nep.Value = "DP";
                        ep.Value = "Gruppentarif / DP";
                    }
                    valuesOfGRP.add(nep);
                }
            }
        }

        /// <summary>
        /// Aufruf von der AVParent-Form.
        /// </summary>
        public void setData(Kunde kunde1, VIPA vipa1, int vorschlag1)
        {
            infoButton1.Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");
            this.kunde = kunde1;
            this.vipa = vipa1;
            this.vorschlag = vorschlag1;

            this.szenario = (BAVGRSzenarioCL)kunde.getSzenario();
            this.personBavgrcl = szenario.getPersonBAVGRCL(vipa);
            // Outside the joint model calculation the person has one tariff object at index 1; the
            // joint model keeps one per offer, chosen by vorschlag.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.GEMEINSAMEMODELLRECHNUNG)
            {
                this.tarifObjectValberel = (personBavgrcl).getTarifObjectVALBEREL(1);
            }
            else
            {
                this.tarifObjectValberel = (personBavgrcl).getTarifObjectVALBEREL(this.vorschlag);
            }
            // The lowest selectable age is the larger of the program minimum and the person's age
            // next year by calendar years; e.g. a year difference of 63 gives 64 even when the
            // program minimum is 62. If this exceeds the program maximum, the list stays empty.
            int rentenbeginnMin = Math.Max(kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), 
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - kunde.getPerson(vipa).getGeburtsdatum().getYear() + 1);

            int rentenbeginnMax = kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
            cbRentenbeginnalter.Items.Clear();
            for (int i = rentenbeginnMin; i <= rentenbeginnMax; i++)
            {
                cbRentenbeginnalter.Items.Add(i);
            }

            // Only the DP retirement path gets the DP variant of the contribution dynamics list.
            if (szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag) != Rententyp.DP)
            {
                BeitragsdynamikStateHandler.fillCombo(cbBeitragsdynamik, false);
            }
            else
            {
                BeitragsdynamikStateHandler.fillCombo(cbBeitragsdynamik, true);
            }
            fillGUI();
        }


        /// <summary>
        /// Lesen des DomOjects bzw TarifObjects und setzen auf den GUI-Wert.
        /// </summary>
        public override void fillGUI()
        {
            // Re-entrant calls while a fill is running are ignored; the flag is cleared at the
            // end.
            if (updating) return;
            updating = true;
            base.fillGUI();
            

            //Daten aus dem BerechnetenSzenario holen...
            
            lblRententyp.Text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag));
            this.cbTarifVariante.Value = tarifObjectValberel.getProduktVariante();
            btnZusatzoptionen.Visible = true;

            // BU is offered only for GENERATION business with a retirement age of 67 or less;
            // otherwise the flag is cleared on the tariff object as well, not just hidden.
            if (tarifObjectValberel.getProduktVariante() == ProduktVariante.GENERATIONBUSINESS && kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa) <= 67)
            {
                this.chkIsBU.Visible = true;
            }
            else
            {
                this.chkIsBU.Visible = false;
                tarifObjectValberel.setHatBU(false);
            }
            // This check runs after the one above and overrides it: above age 50 at insurance
            // start both BU options and the extra options button are hidden and both flags
            // cleared.
            if (kunde.getPerson(vipa).getAlterExakt(tarifObjectValberel.getVersicherungsbeginn()) > 50)
            {
                this.chkIsBU.Visible = false;
                this.chkBefreiungBU.Visible = false;
                this.btnZusatzoptionen.Visible = false;
                this.tarifObjectValberel.setHatBU(false);
                this.tarifObjectValberel.setBeitragsBefreiungBU(false);
            }
            

            cbRentenbeginnalter.Value = kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa);

            // The guarantee period list is rebuilt for the current retirement age before a value
            // is selected, and the tariff object supplies a period that is valid for that age.
            fillRangeRentengarantiezeit(kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa));
            cbRentengarantiezeit.Value = tarifObjectValberel.getValideRentengarantiezeit(kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa));
            this.chkIsBU.Checked = tarifObjectValberel.getHatBU();
            // Mirrors the rule that BU always includes contribution waiver: the waiver box is
            // forced on and locked while BU is checked.
            if (chkIsBU.Checked)
            {
                this.chkBefreiungBU.Checked = true;
                this.chkBefreiungBU.Enabled = false; //Wenn BU abgeschlossen wird, muss Befreiung von BU-Beitrgen immer abgeschlossen werden
            }
            else
            {
                this.chkBefreiungBU.Enabled = true; //Befreiung kann abgewhlt werden
                chkBefreiungBU.Checked = tarifObjectValberel.isBeitragsBefreiungBU(); 
            }
            // The editor shows the validated form of the stored start date, not the raw stored
            // value.
            deVersicherungsbeginn.Value = tarifObjectValberel.getValidVersicherungsbeginn(tarifObjectValberel.getVersicherungsbeginn()).getDateTime();
            cbWertentwicklung.Items.Clear();
            BeitragsdynamikStateHandler.selectValue(cbBeitragsdynamik, tarifObjectValberel.getValideBeitragsdynamik(szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag)));
            cbWertentwicklung.Items.Add(new ValueListItem("1 %"));
            cbWertentwicklung.Items.Add(new ValueListItem("4 %"));
            cbWertentwicklung.Items.Add(new ValueListItem("6 %"));
            cbWertentwicklung.Items.Add(new ValueListItem("8 %"));

            // The "%" custom format multiplies by 100, so a stored 0.04 becomes "4 %" and matches
            // a list item; a value such as 0.05 gives "5 %", which the DropDown style still
            // accepts as free text.
            cbWertentwicklung.Value = tarifObjectValberel.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.# %");
            cbBerechunungssystem.DataSource = valuesOfGNB;
            cbBerechunungssystem.Value = tarifObjectValberel.getPartsurrender();
            // The extra options button works only when BU or the waiver is active.
            btnZusatzoptionen.Enabled = (chkIsBU.Checked || chkBefreiungBU.Checked);
          
            updating = false;
        }

        /// <summary>
        /// Offers guarantee periods from 0 up to 85 minus the retirement age; e.g. age 67 gives 0
        /// to 18, 19 entries. An age above 85 leaves the list empty.
        /// </summary>
        private void fillRangeRentengarantiezeit(int rentenbeginnalter)
        {
            cbRentengarantiezeit.Items.Clear();
            for (int i = 0; i <= ((85 - rentenbeginnalter)); i++)
            {
                cbRentengarantiezeit.Items.Add(i);
            }
        }


        private void cbBeitragsdynamik_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // Each known dynamics rate selects a matching pre-claim and pension-phase indexation;
            // e.g. 0.05 maps to the variable capped 6 index. A rate not listed here leaves both
            // indexations unchanged.
            decimal beitragsTmp = BeitragsdynamikStateHandler.getSelectedValue(cbBeitragsdynamik);
            tarifObjectValberel.setBeitragsDynamik(beitragsTmp);
            if (beitragsTmp == 0)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.NO);
                tarifObjectValberel.setWOPIndexation(WOPIndexation.NO);
            }
            else if (beitragsTmp == 0.03m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.VariableBegrenzt_4StatIndex);
                tarifObjectValberel.setWOPIndexation(WOPIndexation.NO);
            }
            else if (beitragsTmp == 0.05m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.VariableBegrenzt_6StatIndex);
                tarifObjectValberel.setWOPIndexation(WOPIndexation.NO);
            }
            else if (beitragsTmp == 0.07m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.VariableBegrenzt_8StatIndex);
                tarifObjectValberel.setWOPIndexation(WOPIndexation.NO);
            }
            else if (beitragsTmp == 0.1m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.Garantiert5Proz);
                tarifObjectValberel.setWOPIndexation(WOPIndexation.NO);
            }
            else if (beitragsTmp == 0.0175m)
            {
                tarifObjectValberel.setPreClaimIndexation(PreClaimIndexation.VarLebenshaltungskostenindex);
                tarifObjectValberel.setWOPIndexation(WOPIndexation.Lebenshaltungskostenindex);
            }
            fireUpdateGUI();
        }

        private void cbTarifVariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Value changes can fire before setData has supplied a scenario; these are ignored.
            if (szenario == null) return;
            if (updating) return;
            ProduktVariante produktVariante = (ProduktVariante)cbTarifVariante.Value;
            tarifObjectValberel.setProduktVariante(produktVariante);
            // A variant change always drops BU, which must be chosen again.
            tarifObjectValberel.setHatBU(false);

            // The classic variant does not keep DP as surrender option, so it falls back to VP.
            if (produktVariante == ProduktVariante.KLASSISCH
                && tarifObjectValberel.getPartsurrender() == Partsurrender.DP)
            {
                tarifObjectValberel.setPartsurrender(Partsurrender.VP);
            }
            
            fireUpdateGUI();
        }

        private void cbRentenbeginnalter_SelectedIndexChanged(object sender, EventArgs e)
        {
            //Rentenbeginnalter beim Versicherten holen
            if (updating) return;
            int rentenbeginnAlter = (int)cbRentenbeginnalter.Value;
            // Read before the base data is overwritten below, for the comparison at the end.
            int bisherigesRentenbeginnAlter = kunde.getPerson(vipa).getGrunddaten().getRentenbeginnAlter();
            //BU entfernen wenn rentebeginn>67 ansonsten im AngebotPDF leere Seite
            if (rentenbeginnAlter > 67)
            {
                tarifObjectValberel.setHatBU(false);
            }
            //Das Rentenbeginnalter nur im Grundaten-Objekt zu ndern ist nicht ausreichend, denn die Value aus der GUI wird in den tarifObject und wird  anschlieend gelesen und ins Grunddaten-Objekt kopiert. 
            //Das Grunddaten-Objekt kann in diesem Fall nicht als Referenz verwendet werden, denn auch fr andere Programm-Typen (Altersversorgung) nutzen muss und diese nicht die Vorgaben der gemeisamen Modellrechnung bzw Standard versorgungswege verwenden knne.
            {
                tarifObjectValberel.setClaimEndAge(rentenbeginnAlter);
                kunde.getPerson(vipa).getGrunddaten().setRentenbeginnAlter(rentenbeginnAlter);
            }
            // The guarantee period is set again so the tariff object can check it against the new
            // retirement age.
            int tmpRentengarantiezeit = (int)cbRentengarantiezeit.Value;
            tarifObjectValberel.setzteRentengarantiezeit(tmpRentengarantiezeit, kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa));

            // When the age of the VP changes, the spouse's base data is marked as having a changed
            // retirement start.
            if (vipa == VIPA.VP)
            {
                Kunde.getEhegatte().getGrunddaten().setRentenbeginnGeaendert(true);
            }
            // This compares with the age the person's base data held before this change, so the
            // update fires whenever the selected retirement age differs from the previous one.
            if ((int)cbRentenbeginnalter.Value != bisherigesRentenbeginnAlter)
            {
                fireUpdateGUI();
            }
        }

        private void cbRentengarantiezeit_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating) return;
            int tmpRentengarantiezeit = (int)cbRentengarantiezeit.Value;
            // The tariff object receives the period together with the current retirement age and
            // decides what is stored.
            tarifObjectValberel.setzteRentengarantiezeit(tmpRentengarantiezeit, kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa));
            fireUpdateGUI();
        }

        private void deVersicherungsbeginn_Validated(object sender, EventArgs e)
        {
            // The Validated event runs only after focus leaves the editor, so partly typed dates
            // are not stored.
            if (updating) return;
            //Folgende Konstrukte sind notwendig, um die Eingabe-Werte validieren zu knnen.
            DateTimeJN eingabDatum = new DateTimeJN();
            eingabDatum.setDateTime((DateTime)deVersicherungsbeginn.Value);
            // Only a date that differs from the currently valid start is stored, and it is first
            // run through getValidVersicherungsbeginn, so an invalid entry is replaced by a valid
            // one.
            if (!eingabDatum.Equals(tarifObjectValberel.getValidVersicherungsbeginn(tarifObjectValberel.getVersicherungsbeginn())))
            {
                tarifObjectValberel.setVersicherungsbeginn(tarifObjectValberel.getValidVersicherungsbeginn(eingabDatum));
            }
            fireUpdateGUI();
        }

        private void cbWertentwicklung_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // The selected text, e.g. "4 %", is stored as the fraction 0.04.
            tarifObjectValberel.getWertentwicklung().setWertentwicklungAllgemein(ConvertToDecimal(cbWertentwicklung.Value.ToString()));
            fireUpdateGUI();
        }

        private decimal ConvertToDecimal(string s)
        {
            decimal result;

            // The parse uses the current culture; text that cannot be parsed leaves result at 0,
            // so the method returns 0. Spaces left after removing "%" are accepted by the default
            // number style.
            decimal.TryParse(s.Replace("%", string.Empty), out result);

            return result / 100;
        }

        private void infoButton1_Click(object sender, System.EventArgs e)
        {
            openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info angenommene Wertentwicklung");
        }

        private void cbBerechunungssystem_ValueChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // The combo is bound to valuesOfGNB with ValueMember "Key", so its value is the enum
            // member.
            this.tarifObjectValberel.setPartsurrender((Partsurrender)cbBerechunungssystem.Value);
            fireUpdateGUI();
        }

        private void btnZusatzoptionen_Click(object sender, EventArgs e)
        {
            openZusatzoptionen(false);
            fireUpdateGUI();
        }

        /// <summary>
        /// Methode, um die Zusatzoptionen anzuzeigen.
        /// </summary>
        private System.Windows.Forms.DialogResult openZusatzoptionen(bool isNewBU)
        {
            var form = new BUZusatzoptionenForm();
            form.SetData(tarifObjectValberel, isNewBU, kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa), vipa, Kunde, szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag));
            return form.ShowDialog();
        }

        /// <summary>
        /// Hinweis: Fr beide Einstellungen werden die Parameter "HatBu" und "BeitragsBefreiungBU" direkt gesetzt.
        /// Bei Einstellung "Yes" in den BU-Zusatzoptionen werden die Optionen nur gesetzt, bei Abbruch auf "Nein" zurckgesetzt.
        /// </summary>
        private void chkIsBU_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            if (chkIsBU.Checked)
            {
                // Only confirming with OK keeps BU; any other close reverts the checkbox's meaning
                // to no BU and no waiver.
                if (System.Windows.Forms.DialogResult.OK == openZusatzoptionen(true))
                {
                    tarifObjectValberel.setHatBU(true);
                    tarifObjectValberel.setBeitragsBefreiungBU(true);
                }
                else
                {
                    tarifObjectValberel.setHatBU(false);
                    tarifObjectValberel.setBeitragsBefreiungBU(false);
                }
            }
            else
            {
                tarifObjectValberel.setHatBU(false);
                tarifObjectValberel.setBeitragsBefreiungBU(false);
            }
            fireUpdateGUI();
        }

        private void chkBefreiungBU_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            // For GENERATION business, turning the waiver on must be confirmed in the options
            // dialog; other variants take the checkbox value directly.
            if (tarifObjectValberel.getProduktVariante() == ProduktVariante.GENERATIONBUSINESS)
            {
                if (chkBefreiungBU.Checked)
                {
                    if (System.Windows.Forms.DialogResult.OK == openZusatzoptionen(false))
                    {
                        tarifObjectValberel.setBeitragsBefreiungBU(true);
                    }
                    else
                    {
                        tarifObjectValberel.setBeitragsBefreiungBU(false);
                    }
                }
                else
                {
                    tarifObjectValberel.setBeitragsBefreiungBU(false);
                }
            }
            else
            {
                tarifObjectValberel.setBeitragsBefreiungBU(chkBefreiungBU.Checked);
            }
            fireUpdateGUI();
        }

        /// <summary>
        /// Disposes the designer component container, if one exists, before the base class cleans
        /// up.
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
        /// Designer layout. The variant combo is created disabled and read-only, and the extra
        /// options button starts disabled until fillGUI enables it. Most combos react to
        /// ValueChanged, so a typed value also triggers their handlers.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.lblRententyp = new Infragistics.Win.Misc.UltraLabel();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.cbWertentwicklung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.chkBefreiungBU = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.cbBeitragsdynamik = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbRentenbeginnalter = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.deVersicherungsbeginn = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.cbTarifVariante = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbRentengarantiezeit = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbBerechunungssystem = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.btnZusatzoptionen = new Infragistics.Win.Misc.UltraButton();
            this.chkIsBU = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBefreiungBU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnalter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.deVersicherungsbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarifVariante)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentengarantiezeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerechunungssystem)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkIsBU)).BeginInit();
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
            // infoButton1
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance1;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(0, 132);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 370;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // cbWertentwicklung
            // 
            this.cbWertentwicklung.DisplayMember = "Value";
            this.cbWertentwicklung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbWertentwicklung.Location = new System.Drawing.Point(28, 132);
            this.cbWertentwicklung.Name = "cbWertentwicklung";
            this.cbWertentwicklung.Size = new System.Drawing.Size(58, 21);
            this.cbWertentwicklung.TabIndex = 366;
            this.cbWertentwicklung.ValueMember = "Key";
            this.cbWertentwicklung.ValueChanged += new System.EventHandler(this.cbWertentwicklung_SelectedIndexChanged);
            // 
            // chkBefreiungBU
            // 
            this.chkBefreiungBU.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBefreiungBU.Location = new System.Drawing.Point(28, 226);
            this.chkBefreiungBU.Name = "chkBefreiungBU";
            this.chkBefreiungBU.Size = new System.Drawing.Size(15, 22);
            this.chkBefreiungBU.TabIndex = 369;
            this.chkBefreiungBU.CheckedChanged += new System.EventHandler(this.chkBefreiungBU_CheckedChanged);
            // 
            // cbBeitragsdynamik
            // 
            this.cbBeitragsdynamik.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBeitragsdynamik.Location = new System.Drawing.Point(28, 185);
            this.cbBeitragsdynamik.Name = "cbBeitragsdynamik";
            this.cbBeitragsdynamik.Size = new System.Drawing.Size(58, 21);
            this.cbBeitragsdynamik.TabIndex = 368;
            this.cbBeitragsdynamik.ValueChanged += new System.EventHandler(this.cbBeitragsdynamik_SelectedIndexChanged);
            // 
            // cbRentenbeginnalter
            // 
            this.cbRentenbeginnalter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbRentenbeginnalter.Location = new System.Drawing.Point(28, 106);
            this.cbRentenbeginnalter.Name = "cbRentenbeginnalter";
            this.cbRentenbeginnalter.Size = new System.Drawing.Size(58, 21);
            this.cbRentenbeginnalter.TabIndex = 365;
            this.cbRentenbeginnalter.ValueChanged += new System.EventHandler(this.cbRentenbeginnalter_SelectedIndexChanged);
            // 
            // deVersicherungsbeginn
            // 
            this.deVersicherungsbeginn.Location = new System.Drawing.Point(28, 80);
            this.deVersicherungsbeginn.Name = "deVersicherungsbeginn";
            this.deVersicherungsbeginn.Size = new System.Drawing.Size(96, 21);
            this.deVersicherungsbeginn.TabIndex = 364;
            this.deVersicherungsbeginn.Validated += new System.EventHandler(this.deVersicherungsbeginn_Validated);
            // 
            // cbTarifVariante
            // 
            this.cbTarifVariante.DisplayMember = "Value";
            this.cbTarifVariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbTarifVariante.Enabled = false;
            this.cbTarifVariante.Location = new System.Drawing.Point(28, 26);
            this.cbTarifVariante.Name = "cbTarifVariante";
            this.cbTarifVariante.ReadOnly = true;
            this.cbTarifVariante.Size = new System.Drawing.Size(200, 21);
            this.cbTarifVariante.TabIndex = 363;
            this.cbTarifVariante.ValueMember = "Key";
            this.cbTarifVariante.ValueChanged += new System.EventHandler(this.cbTarifVariante_SelectedIndexChanged);
            // 
            // cbRentengarantiezeit
            // 
            this.cbRentengarantiezeit.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbRentengarantiezeit.Location = new System.Drawing.Point(28, 158);
            this.cbRentengarantiezeit.Name = "cbRentengarantiezeit";
            this.cbRentengarantiezeit.Size = new System.Drawing.Size(58, 21);
            this.cbRentengarantiezeit.TabIndex = 367;
            this.cbRentengarantiezeit.ValueChanged += new System.EventHandler(this.cbRentengarantiezeit_SelectedIndexChanged);
            // 
            // cbBerechunungssystem
            // 
            this.cbBerechunungssystem.DisplayMember = "Value";
            this.cbBerechunungssystem.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBerechunungssystem.Location = new System.Drawing.Point(28, 53);
            this.cbBerechunungssystem.Name = "cbBerechunungssystem";
            this.cbBerechunungssystem.Size = new System.Drawing.Size(138, 21);
            this.cbBerechunungssystem.TabIndex = 372;
            this.cbBerechunungssystem.ValueMember = "Key";
            this.cbBerechunungssystem.ValueChanged += new System.EventHandler(this.cbBerechunungssystem_ValueChanged);
            // 
            // btnZusatzoptionen
            // 
            this.btnZusatzoptionen.BackColorInternal = System.Drawing.Color.White;
            this.btnZusatzoptionen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnZusatzoptionen.Enabled = false;
            this.btnZusatzoptionen.Location = new System.Drawing.Point(74, 214);
            this.btnZusatzoptionen.Name = "btnZusatzoptionen";
            this.btnZusatzoptionen.Size = new System.Drawing.Size(164, 27);
            this.btnZusatzoptionen.TabIndex = 373;
            this.btnZusatzoptionen.TabStop = false;
            this.btnZusatzoptionen.Tag = "buttonDefault";
            this.btnZusatzoptionen.Text = "Zusatzoptionen";
            this.btnZusatzoptionen.Click += new System.EventHandler(this.btnZusatzoptionen_Click);
            // 
            // chkIsBU
            // 
            this.chkIsBU.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkIsBU.Location = new System.Drawing.Point(28, 208);
            this.chkIsBU.Name = "chkIsBU";
            this.chkIsBU.Size = new System.Drawing.Size(15, 22);
            this.chkIsBU.TabIndex = 374;
            this.chkIsBU.CheckedChanged += new System.EventHandler(this.chkIsBU_CheckedChanged);
            // 
            // UCbAVLeistungenVorgaben
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.chkIsBU);
            this.Controls.Add(this.btnZusatzoptionen);
            this.Controls.Add(this.cbBerechunungssystem);
            this.Controls.Add(this.lblRententyp);
            this.Controls.Add(this.infoButton1);
            this.Controls.Add(this.cbWertentwicklung);
            this.Controls.Add(this.chkBefreiungBU);
            this.Controls.Add(this.cbBeitragsdynamik);
            this.Controls.Add(this.cbRentenbeginnalter);
            this.Controls.Add(this.deVersicherungsbeginn);
            this.Controls.Add(this.cbTarifVariante);
            this.Controls.Add(this.cbRentengarantiezeit);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCbAVLeistungenVorgaben";
            this.Size = new System.Drawing.Size(238, 244);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.cbWertentwicklung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBefreiungBU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBeitragsdynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnalter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.deVersicherungsbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTarifVariante)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentengarantiezeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBerechunungssystem)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkIsBU)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
