/*
 * Data-entry screen for contribution and tariff settings of a UKR scenario, working through its
 * VersorgungsWegBAVUnterstuetzungskasse object. The constructor fills the product-variant and
 * payout-type lists from enum/text pairs and caches the scenario and that object, so it needs an
 * application context before DataUpdated or any handler can use them. DataUpdated copies model
 * values into the fields, showing most annual amounts divided by 12 as monthly values, and picks
 * the result calculation by payout type. The handlers write user edits back to the model and check
 * the shared updating flag first. Changing the payout type or committing the salary-conversion
 * entry also triggers a full refresh.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config.Entities.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinMaskedEdit;
using Tool_Core.UKR.Model.Adapter.KapitalAuszahlung;
using Tool_Core.UKR.Model.SzenarioDaten;
using Tool_UI.UKR.ApplicationFrames;
using Tool_UI.UKR.CustomControls;

namespace Tool_UI.UKR.ApplicationControls
{
    /// <summary>
    /// Erfassungsmaske Beitragsvorgabe.
    /// </summary>
    public class Beitragsvorgabe : UIBasis
    {
        /// <summary>
        /// Set once in the constructor. Most later reads and writes go through this cached
        /// reference rather than asking Kunde again.
        /// </summary>
        private readonly UKRSzenario szenario;
        /// <summary>
        /// Taken from szenario in the constructor. The product variant and every result field read
        /// or write through this object.
        /// </summary>
        private readonly VersorgungsWegBAVUnterstuetzungskasse versorgungsWegBavUnterstuetzungskasse;
        /// <summary>
        /// True only while DataUpdated runs. Each value handler returns early while it is set, so
        /// loading values into the fields is not mistaken for user input.
        /// </summary>
        private bool updating;

        /// <summary>
        /// Container that owns the two binding sources. Dispose releases it.
        /// </summary>
        private IContainer components;
        private Detailanalysen detailanalysen1;
        private UltraGroupBox ultraGroupBox1;
        private UltraLabel ultraLabel1;
        private UltraGroupBox ultraGroupBox2;
        private UltraGroupBox ultraGroupBox3;
        private CalcButton calcAGZuschuss;
        private CurrencyInput naAGZuschuss_I;
        private CurrencyInput neEntgeltUmwandlung;
        private UltraLabel ultraLabel2;
        private CurrencyInput naGesamtbeitrag;
        private UltraLabel ultraLabel7;
        private CurrencyInput naAGZuschuss_II;
        private UltraLabel ultraLabel6;
        private CurrencyInput naSozialabgabenersparnis;
        private UltraLabel ultraLabel5;
        private CurrencyInput naSteuerersparnis;
        private UltraLabel ultraLabel4;
        private CurrencyInput naNettoaufwand;
        private UltraLabel ultraLabel3;
        private CalcButton calcRentenbeginn;
        private UltraComboEditor cbRentenbeginn;
        private UltraComboEditor cbLeistungsart;
        private UltraComboEditor cbProduktvariante;
        private CurrencyInput naNetto;
        private UltraLabel lblNetto;
        private CurrencyInput naSVSteuer;
        private UltraLabel ultraLabel12;
        private CurrencyInput naBrutto;
        private UltraLabel lblBrutto;
        private UltraLabel ultraLabel10;
        private UltraLabel ultraLabel9;
        private UltraLabel ultraLabel8;
        /// <summary>
        /// Holds enum/text pairs for ProduktVariante. The combo uses Key as its value and Value as
        /// the shown text, so cbProduktvariante.Value is the enum itself.
        /// </summary>
        private BindingSource bindingProduktvariante;
        /// <summary>
        /// Same pair layout as bindingProduktvariante, filled with the Auszahlungsart values for
        /// cbLeistungsart.
        /// </summary>
        private BindingSource bindingAuszahlung;
        /// <summary>
        /// Visible only when the payout type is Rente. DataUpdated switches it on each refresh.
        /// </summary>
        protected CalcButton btnRechnerSteuersatzLeistungsphase;

        /// <summary>
        /// Constructor.
        /// </summary>
        public Beitragsvorgabe()
        {
            // Must run first, because it creates the binding sources that the loops below fill.
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

            // Without an application context (for example in the form designer) the control stops
            // here, so the combo lists stay empty and both readonly fields stay unset.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // ComboBoxen initialisieren.
            foreach (KeyValuePairJN<Enum, string> translatedEnum in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(ProduktVariante)))
            {
                // Each entry pairs an enum value with its display text, matching the Key/Value
                // members set on the combo.
                bindingProduktvariante.Add(translatedEnum);
            }

            // Same scheme for the payout types bound to cbLeistungsart.
            foreach (KeyValuePairJN<Enum, string> translatedEnum in Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Auszahlungsart)))
            {
                bindingAuszahlung.Add(translatedEnum);
            }

            // The screen works only on a UKR scenario; the cast throws for any other scenario
            // type.
            szenario = (UKRSzenario)Kunde.getSzenario();
            // Fetched once here, so a later replacement of this object inside the scenario would
            // not be seen by this screen.
            versorgungsWegBavUnterstuetzungskasse =
                szenario.getVersorgungsWegBAVUnterstuetzungskasse();
        }

        #region DataUpdated()

        /// <summary>
        /// Reloads every field from the model. The updating flag is set for the whole refresh so
        /// that the ValueChanged handlers do not write the values being loaded back into the model
        /// or call this method again.
        /// </summary>
        public override void DataUpdated()
        {
            updating = true;
            // The model holds annual amounts; the field shows a monthly value, so it is divided by
            // 12.
            neEntgeltUmwandlung.Value = Kunde.getSzenario().getBAVAGDaten(VIPA.Vollrente).getEntgeltumwandlungVorgegeben() / 12;
            // Setting Value selects the list entry whose Key equals this enum. The updating flag
            // stops the change handler from writing it back.
            cbProduktvariante.Value = versorgungsWegBavUnterstuetzungskasse.getProduktVariante();
            cbLeistungsart.Value = szenario.getAuszahlungsart();
            // The earliest age offered is the program minimum, or the age in the year after the
            // calculation year, whichever is higher. For example, with the birth year 40 years
            // before the calculation year and a program minimum of 62, the list starts at 62; with
            // a minimum of 40 it starts at 41.
            int minimalesRentenbeginnalter = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(),
                                                      AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
            // Both limits come from the current program, so the range can differ between clients.
            int maximalesRentenbeginnalter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
            // The list is rebuilt on each refresh. If the minimum is above the maximum, the loop
            // adds nothing and the list stays empty.
            cbRentenbeginn.Items.Clear();
            for (int i = minimalesRentenbeginnalter; i <= maximalesRentenbeginnalter; i++)
            {
                cbRentenbeginn.Items.Add(i);
            }
            // The age is looked up for the full pension (VIPA.Vollrente), the same variant used
            // for every amount below.
            cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Vollrente);

            // A stored age that is not in the list leaves the combo empty. In that case the
            // program maximum is written to the model and read back, so a valid age is shown.
            if (cbRentenbeginn.Value == null)
            {
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(
                    Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Vollrente);
            }

            // The employer subsidy appears in both groups, so it is written to both fields.
            naAGZuschuss_I.Value = versorgungsWegBavUnterstuetzungskasse.getArbeitgeberFoerderung(VIPA.Vollrente) / 12;
            naAGZuschuss_II.Value = versorgungsWegBavUnterstuetzungskasse.getArbeitgeberFoerderung(VIPA.Vollrente) / 12;
            naNettoaufwand.Value = versorgungsWegBavUnterstuetzungskasse.getNettobeitrag(VIPA.Vollrente);
            naSteuerersparnis.Value = versorgungsWegBavUnterstuetzungskasse.getSteuerErsparnisErstesJahrAnsparphase(VIPA.Vollrente) / 12;
            naSozialabgabenersparnis.Value = versorgungsWegBavUnterstuetzungskasse.getSozialVersicherungsersparnis(VIPA.Vollrente) / 12;
            // The savings contribution for the current year, divided by 12 like the other monthly
            // fields.
            naGesamtbeitrag.Value = versorgungsWegBavUnterstuetzungskasse.getSparleistungAktuellesJahr() / 12;

            // The payout type sets which calculation fills the result fields and what the labels
            // say.
            if (szenario.getAuszahlungsart() == Auszahlungsart.Rente)
            {
                naBrutto.Value = versorgungsWegBavUnterstuetzungskasse.getBruttorenteVI();
                decimal steuerSozialabgaben =
                    versorgungsWegBavUnterstuetzungskasse.getSozialVersicherungsBelastungErstesJahrRente_VI() +
                    versorgungsWegBavUnterstuetzungskasse.getSteuerBelastungErstesJahrRente_VI();
                naSVSteuer.Value = steuerSozialabgaben / 12;
                // Both parts are rounded before subtracting, so the net shown always equals the
                // displayed gross minus the displayed deductions. For example, 200.004 and 50.006
                // give 200.00 − 50.01 = 149.99.
                decimal naNettoBrutto =
                    MathUtilsJN.roundDefault(versorgungsWegBavUnterstuetzungskasse.getBruttorenteVI())
                    - MathUtilsJN.roundDefault(steuerSozialabgaben / 12);
                naNetto.Value = naNettoBrutto;
                lblBrutto.Text = "Bruttorente pro Monat";
                lblNetto.Text = "Nettorente pro Monat";
                btnRechnerSteuersatzLeistungsphase.Visible = true;
            }
            else
            {
                // For a lump sum, a separate service works out tax and social charges from the
                // retirement year and the accumulated capital. These amounts are one-time values
                // and are not divided by 12.
                var inputKapitalAuszahlung = new InputKapitalAuszahlung(Kunde, Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Vollrente).getYear(), versorgungsWegBavUnterstuetzungskasse.getAngespartesKapitalVI());
                // calculate must run before getOutputKapitalAuszahlung is read, because the
                // amounts below come from its result.
                var kapitalAuszahlungService = new KapitalAuszahlungService(inputKapitalAuszahlung);
                kapitalAuszahlungService.calculate();
                // The gross lump sum is the accumulated capital itself, passed in unchanged to the
                // service above.
                naBrutto.Value = versorgungsWegBavUnterstuetzungskasse.getAngespartesKapitalVI();
                naSVSteuer.Value = kapitalAuszahlungService.getOutputKapitalAuszahlung().getSteuerSozial();
                naNetto.Value = kapitalAuszahlungService.getOutputKapitalAuszahlung().getKapitalNetto();
                lblBrutto.Text = "Kapitalleistung brutto";
                lblNetto.Text = "Kapitalleistung netto";
                btnRechnerSteuersatzLeistungsphase.Visible = false;
            }

            // This runs while updating is still true, so validation cannot set off model writes.
            checkValidation();
            updating = false;
        }

        #endregion

        #region Events

        /// <summary>
        /// Opens the employer-subsidy dialog modally, owned by this control, on the cached
        /// scenario. Closing the dialog does not refresh this screen.
        /// </summary>
        private void calcAGZuschuss_Click(object sender, EventArgs e)
        {
            var erfassungAGZuschuss = new ErfassungAGZuschuss(szenario);
            erfassungAGZuschuss.ShowDialog(this);
        }

        /// <summary>
        /// Opens the life-expectancy dialog modally without an owner. This screen is not refreshed
        /// afterward.
        /// </summary>
        private void calcRentenbeginn_Click(object sender, EventArgs e)
        {
            var erfassungExtern = new ErfassungLebenserwartung(false);
            erfassungExtern.ShowDialog();
        }

        /// <summary>
        /// Writes the chosen retirement age into the client's basic data. No refresh follows, so
        /// the result fields keep their old values until DataUpdated runs again.
        /// </summary>
        private void cbRentenbeginn_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // The combo lists int items; an empty or non-int entry is not written to the model.
            if (cbRentenbeginn.Value is int rentenbeginnAlter)
            {
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(rentenbeginnAlter);
            }
        }

        /// <summary>
        /// Stores the chosen product variant. Because ValueMember is Key, the value casts straight
        /// to ProduktVariante. No refresh follows here.
        /// </summary>
        private void cbProduktvariante_ValueChanged(object sender, EventArgs e)
        {
            if (Kunde == null || cbProduktvariante.Value == null)
            {
                return;
            }

            if (updating)
            {
                return;
            }

            versorgungsWegBavUnterstuetzungskasse.setProduktVariante((ProduktVariante)cbProduktvariante.Value);
        }

        /// <summary>
        /// Writes the payout type and rebuilds the screen, which also swaps the result labels and
        /// button visibility.
        /// </summary>
        private void cbLeistungsart_ValueChanged(object sender, EventArgs e)
        {
            if (Kunde == null || cbLeistungsart.Value == null)
            {
                return;
            }

            // The guard comes after the null checks, because clearing the bound list during setup
            // can raise the event with no selection.
            if (updating)
            {
                return;
            }

            // Changing the payout type changes the whole result block, so the screen is refreshed
            // at once.
            szenario.setAuszahlungsart((Auszahlungsart)cbLeistungsart.Value);
            DataUpdated();
        }

        /// <summary>
        /// Passes the field's value to setProduktbeitrag exactly as entered, then reloads every
        /// field from the recalculated model.
        /// </summary>
        private void neEntgeltUmwandlung_Validated(object sender, EventArgs e)
        {
            if (updating)
            {
                return;
            }

            // This fires on Validated rather than on every change, so the scenario is recalculated
            // only once the entry is committed.
            szenario.setProduktbeitrag(neEntgeltUmwandlung.Value);
            DataUpdated();
        }

        /// <summary>
        /// Opens the dialog for the marginal tax rate in old age. The guards skip it during a
        /// refresh or when no client is loaded.
        /// </summary>
        private void btnRechnerSteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            if (updating || Kunde == null)
            {
                return;
            }

            var erfassungGrenzsteuersatzImAlter = new ErfassungGrenzsteuersatzImAlter();
            erfassungGrenzsteuersatzImAlter.ShowDialog();
        }

        #endregion

        #region Designer

        /// <summary>
        /// Disposes the component container, which holds the binding sources, before the base class
        /// releases the child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout and wires the events. Validated is hooked for the salary-conversion
        /// field, ValueChanged for the three combos, and Click for the three calculator buttons.
        /// cbRentenbeginn has no data source, because DataUpdated fills it with plain int ages.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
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
            ultraGroupBox1 = new UltraGroupBox();
            calcAGZuschuss = new CalcButton();
            naAGZuschuss_I = new CurrencyInput();
            neEntgeltUmwandlung = new CurrencyInput();
            ultraLabel2 = new UltraLabel();
            ultraLabel1 = new UltraLabel();
            ultraGroupBox2 = new UltraGroupBox();
            naGesamtbeitrag = new CurrencyInput();
            ultraLabel7 = new UltraLabel();
            naAGZuschuss_II = new CurrencyInput();
            ultraLabel6 = new UltraLabel();
            naSozialabgabenersparnis = new CurrencyInput();
            ultraLabel5 = new UltraLabel();
            naSteuerersparnis = new CurrencyInput();
            ultraLabel4 = new UltraLabel();
            naNettoaufwand = new CurrencyInput();
            ultraLabel3 = new UltraLabel();
            ultraGroupBox3 = new UltraGroupBox();
            calcRentenbeginn = new CalcButton();
            cbRentenbeginn = new UltraComboEditor();
            cbLeistungsart = new UltraComboEditor();
            bindingAuszahlung = new BindingSource(components);
            cbProduktvariante = new UltraComboEditor();
            bindingProduktvariante = new BindingSource(components);
            naNetto = new CurrencyInput();
            lblNetto = new UltraLabel();
            naSVSteuer = new CurrencyInput();
            ultraLabel12 = new UltraLabel();
            naBrutto = new CurrencyInput();
            lblBrutto = new UltraLabel();
            ultraLabel10 = new UltraLabel();
            ultraLabel9 = new UltraLabel();
            ultraLabel8 = new UltraLabel();
            detailanalysen1 = new Detailanalysen();
            btnRechnerSteuersatzLeistungsphase = new CalcButton();
            ((ISupportInitialize)ultraGroupBox1).BeginInit();
            ultraGroupBox1.SuspendLayout();
            ((ISupportInitialize)naAGZuschuss_I).BeginInit();
            ((ISupportInitialize)neEntgeltUmwandlung).BeginInit();
            ((ISupportInitialize)ultraGroupBox2).BeginInit();
            ultraGroupBox2.SuspendLayout();
            ((ISupportInitialize)naGesamtbeitrag).BeginInit();
            ((ISupportInitialize)naAGZuschuss_II).BeginInit();
            ((ISupportInitialize)naSozialabgabenersparnis).BeginInit();
            ((ISupportInitialize)naSteuerersparnis).BeginInit();
            ((ISupportInitialize)naNettoaufwand).BeginInit();
            ((ISupportInitialize)ultraGroupBox3).BeginInit();
            ultraGroupBox3.SuspendLayout();
            ((ISupportInitialize)cbRentenbeginn).BeginInit();
            ((ISupportInitialize)cbLeistungsart).BeginInit();
            ((ISupportInitialize)bindingAuszahlung).BeginInit();
            ((ISupportInitialize)cbProduktvariante).BeginInit();
            ((ISupportInitialize)bindingProduktvariante).BeginInit();
            ((ISupportInitialize)naNetto).BeginInit();
            ((ISupportInitialize)naSVSteuer).BeginInit();
            ((ISupportInitialize)naBrutto).BeginInit();
            SuspendLayout();
            // 
            // ultraGroupBox1
            // 
            ultraGroupBox1.Controls.Add(calcAGZuschuss);
            ultraGroupBox1.Controls.Add(naAGZuschuss_I);
            ultraGroupBox1.Controls.Add(neEntgeltUmwandlung);
            ultraGroupBox1.Controls.Add(ultraLabel2);
            ultraGroupBox1.Controls.Add(ultraLabel1);
            ultraGroupBox1.Location = new Point(19, 14);
            ultraGroupBox1.Name = "ultraGroupBox1";
            ultraGroupBox1.Size = new Size(406, 80);
            ultraGroupBox1.TabIndex = 349;
            ultraGroupBox1.Text = "Beitragsvorgabe";
            // 
            // calcAGZuschuss
            // 
            appearance1.BackColor = Color.Blue;
            appearance1.ForeColor = Color.Blue;
            calcAGZuschuss.Appearance = appearance1;
            calcAGZuschuss.Location = new Point(245, 46);
            calcAGZuschuss.Name = "calcAGZuschuss";
            calcAGZuschuss.Size = new Size(22, 22);
            calcAGZuschuss.TabIndex = 4;
            calcAGZuschuss.TabStop = false;
            calcAGZuschuss.Tag = "calcButton";
            calcAGZuschuss.Text = "calcButton1";
            calcAGZuschuss.Click += new EventHandler(calcAGZuschuss_Click);
            // 
            // naAGZuschuss_I
            // 
            appearance2.TextTrimming = TextTrimming.None;
            naAGZuschuss_I.Appearance = appearance2;
            naAGZuschuss_I.AutoSize = false;
            naAGZuschuss_I.Location = new Point(271, 46);
            naAGZuschuss_I.Name = "naAGZuschuss_I";
            naAGZuschuss_I.PromptChar = ' ';
            naAGZuschuss_I.ReadOnly = true;
            naAGZuschuss_I.Size = new Size(129, 22);
            naAGZuschuss_I.TabIndex = 3;
            naAGZuschuss_I.TabNavigation = MaskedEditTabNavigation.NextControl;
            naAGZuschuss_I.TabStop = false;
            // 
            // neEntgeltUmwandlung
            // 
            appearance3.TextTrimming = TextTrimming.None;
            neEntgeltUmwandlung.Appearance = appearance3;
            neEntgeltUmwandlung.AutoSize = false;
            neEntgeltUmwandlung.Location = new Point(271, 20);
            neEntgeltUmwandlung.Name = "neEntgeltUmwandlung";
            neEntgeltUmwandlung.PromptChar = ' ';
            neEntgeltUmwandlung.Size = new Size(129, 22);
            neEntgeltUmwandlung.TabIndex = 2;
            neEntgeltUmwandlung.TabNavigation = MaskedEditTabNavigation.NextControl;
            neEntgeltUmwandlung.Validated += new EventHandler(neEntgeltUmwandlung_Validated);
            // 
            // ultraLabel2
            // 
            ultraLabel2.Location = new Point(6, 46);
            ultraLabel2.Name = "ultraLabel2";
            ultraLabel2.Size = new Size(238, 22);
            ultraLabel2.TabIndex = 1;
            ultraLabel2.Text = "Arbeitgeber-Zuschuss pro Monat";
            // 
            // ultraLabel1
            // 
            ultraLabel1.Location = new Point(6, 20);
            ultraLabel1.Name = "ultraLabel1";
            ultraLabel1.Size = new Size(238, 22);
            ultraLabel1.TabIndex = 0;
            ultraLabel1.Text = "Entgeltumwandlung pro Monat";
            // 
            // ultraGroupBox2
            // 
            ultraGroupBox2.Controls.Add(naGesamtbeitrag);
            ultraGroupBox2.Controls.Add(ultraLabel7);
            ultraGroupBox2.Controls.Add(naAGZuschuss_II);
            ultraGroupBox2.Controls.Add(ultraLabel6);
            ultraGroupBox2.Controls.Add(naSozialabgabenersparnis);
            ultraGroupBox2.Controls.Add(ultraLabel5);
            ultraGroupBox2.Controls.Add(naSteuerersparnis);
            ultraGroupBox2.Controls.Add(ultraLabel4);
            ultraGroupBox2.Controls.Add(naNettoaufwand);
            ultraGroupBox2.Controls.Add(ultraLabel3);
            ultraGroupBox2.Location = new Point(19, 97);
            ultraGroupBox2.Name = "ultraGroupBox2";
            ultraGroupBox2.Size = new Size(406, 156);
            ultraGroupBox2.TabIndex = 350;
            ultraGroupBox2.Text = "Nettoaufwand";
            // 
            // naGesamtbeitrag
            // 
            appearance4.TextTrimming = TextTrimming.None;
            naGesamtbeitrag.Appearance = appearance4;
            naGesamtbeitrag.AutoSize = false;
            naGesamtbeitrag.Location = new Point(271, 124);
            naGesamtbeitrag.Name = "naGesamtbeitrag";
            naGesamtbeitrag.PromptChar = ' ';
            naGesamtbeitrag.ReadOnly = true;
            naGesamtbeitrag.Size = new Size(129, 22);
            naGesamtbeitrag.TabIndex = 13;
            naGesamtbeitrag.TabNavigation = MaskedEditTabNavigation.NextControl;
            naGesamtbeitrag.TabStop = false;
            // 
            // ultraLabel7
            // 
            ultraLabel7.Location = new Point(6, 124);
            ultraLabel7.Name = "ultraLabel7";
            ultraLabel7.Size = new Size(238, 22);
            ultraLabel7.TabIndex = 12;
            ultraLabel7.Text = "= Gesamtbeitrag pro Monat";
            // 
            // naAGZuschuss_II
            // 
            appearance5.TextTrimming = TextTrimming.None;
            naAGZuschuss_II.Appearance = appearance5;
            naAGZuschuss_II.AutoSize = false;
            naAGZuschuss_II.Location = new Point(271, 98);
            naAGZuschuss_II.Name = "naAGZuschuss_II";
            naAGZuschuss_II.PromptChar = ' ';
            naAGZuschuss_II.ReadOnly = true;
            naAGZuschuss_II.Size = new Size(129, 22);
            naAGZuschuss_II.TabIndex = 11;
            naAGZuschuss_II.TabNavigation = MaskedEditTabNavigation.NextControl;
            naAGZuschuss_II.TabStop = false;
            // 
            // ultraLabel6
            // 
            ultraLabel6.Location = new Point(6, 98);
            ultraLabel6.Name = "ultraLabel6";
            ultraLabel6.Size = new Size(238, 22);
            ultraLabel6.TabIndex = 10;
            ultraLabel6.Text = "+ Arbeitgeber-Zuschuss";
            // 
            // naSozialabgabenersparnis
            // 
            appearance6.TextTrimming = TextTrimming.None;
            naSozialabgabenersparnis.Appearance = appearance6;
            naSozialabgabenersparnis.AutoSize = false;
            naSozialabgabenersparnis.Location = new Point(271, 72);
            naSozialabgabenersparnis.Name = "naSozialabgabenersparnis";
            naSozialabgabenersparnis.PromptChar = ' ';
            naSozialabgabenersparnis.ReadOnly = true;
            naSozialabgabenersparnis.Size = new Size(129, 22);
            naSozialabgabenersparnis.TabIndex = 9;
            naSozialabgabenersparnis.TabNavigation = MaskedEditTabNavigation.NextControl;
            naSozialabgabenersparnis.TabStop = false;
            // 
            // ultraLabel5
            // 
            ultraLabel5.Location = new Point(6, 72);
            ultraLabel5.Name = "ultraLabel5";
            ultraLabel5.Size = new Size(238, 22);
            ultraLabel5.TabIndex = 8;
            ultraLabel5.Text = "+ Sozialabgabenersparnis";
            // 
            // naSteuerersparnis
            // 
            appearance7.TextTrimming = TextTrimming.None;
            naSteuerersparnis.Appearance = appearance7;
            naSteuerersparnis.AutoSize = false;
            naSteuerersparnis.Location = new Point(271, 46);
            naSteuerersparnis.Name = "naSteuerersparnis";
            naSteuerersparnis.PromptChar = ' ';
            naSteuerersparnis.ReadOnly = true;
            naSteuerersparnis.Size = new Size(129, 22);
            naSteuerersparnis.TabIndex = 7;
            naSteuerersparnis.TabNavigation = MaskedEditTabNavigation.NextControl;
            naSteuerersparnis.TabStop = false;
            // 
            // ultraLabel4
            // 
            ultraLabel4.Location = new Point(6, 46);
            ultraLabel4.Name = "ultraLabel4";
            ultraLabel4.Size = new Size(238, 22);
            ultraLabel4.TabIndex = 6;
            ultraLabel4.Text = "+ Steuerersparnis";
            // 
            // naNettoaufwand
            // 
            appearance8.TextTrimming = TextTrimming.None;
            naNettoaufwand.Appearance = appearance8;
            naNettoaufwand.AutoSize = false;
            naNettoaufwand.Location = new Point(271, 20);
            naNettoaufwand.Name = "naNettoaufwand";
            naNettoaufwand.PromptChar = ' ';
            naNettoaufwand.ReadOnly = true;
            naNettoaufwand.Size = new Size(129, 22);
            naNettoaufwand.TabIndex = 5;
            naNettoaufwand.TabNavigation = MaskedEditTabNavigation.NextControl;
            naNettoaufwand.TabStop = false;
            // 
            // ultraLabel3
            // 
            ultraLabel3.Location = new Point(6, 20);
            ultraLabel3.Name = "ultraLabel3";
            ultraLabel3.Size = new Size(238, 22);
            ultraLabel3.TabIndex = 4;
            ultraLabel3.Text = "Nettoaufwand pro Monat";
            // 
            // ultraGroupBox3
            // 
            ultraGroupBox3.Controls.Add(btnRechnerSteuersatzLeistungsphase);
            ultraGroupBox3.Controls.Add(calcRentenbeginn);
            ultraGroupBox3.Controls.Add(cbRentenbeginn);
            ultraGroupBox3.Controls.Add(cbLeistungsart);
            ultraGroupBox3.Controls.Add(cbProduktvariante);
            ultraGroupBox3.Controls.Add(naNetto);
            ultraGroupBox3.Controls.Add(lblNetto);
            ultraGroupBox3.Controls.Add(naSVSteuer);
            ultraGroupBox3.Controls.Add(ultraLabel12);
            ultraGroupBox3.Controls.Add(naBrutto);
            ultraGroupBox3.Controls.Add(lblBrutto);
            ultraGroupBox3.Controls.Add(ultraLabel10);
            ultraGroupBox3.Controls.Add(ultraLabel9);
            ultraGroupBox3.Controls.Add(ultraLabel8);
            ultraGroupBox3.Location = new Point(19, 256);
            ultraGroupBox3.Name = "ultraGroupBox3";
            ultraGroupBox3.Size = new Size(782, 106);
            ultraGroupBox3.TabIndex = 350;
            ultraGroupBox3.Text = "Tarifvorgabe";
            // 
            // calcRentenbeginn
            // 
            appearance9.BackColor = Color.Blue;
            appearance9.ForeColor = Color.Blue;
            calcRentenbeginn.Appearance = appearance9;
            calcRentenbeginn.Location = new Point(245, 72);
            calcRentenbeginn.Name = "calcRentenbeginn";
            calcRentenbeginn.Size = new Size(22, 22);
            calcRentenbeginn.TabIndex = 17;
            calcRentenbeginn.TabStop = false;
            calcRentenbeginn.Tag = "calcButton";
            calcRentenbeginn.Text = "calcButton2";
            calcRentenbeginn.Click += new EventHandler(calcRentenbeginn_Click);
            // 
            // cbRentenbeginn
            // 
            cbRentenbeginn.DropDownStyle = DropDownStyle.DropDown;
            cbRentenbeginn.Location = new Point(271, 72);
            cbRentenbeginn.Name = "cbRentenbeginn";
            cbRentenbeginn.Size = new Size(129, 21);
            cbRentenbeginn.TabIndex = 16;
            cbRentenbeginn.ValueChanged += new EventHandler(cbRentenbeginn_ValueChanged);
            // 
            // cbLeistungsart
            // 
            cbLeistungsart.DataSource = bindingAuszahlung;
            cbLeistungsart.DisplayMember = "Value";
            cbLeistungsart.DropDownStyle = DropDownStyle.DropDown;
            cbLeistungsart.Location = new Point(271, 46);
            cbLeistungsart.Name = "cbLeistungsart";
            cbLeistungsart.Size = new Size(129, 21);
            cbLeistungsart.TabIndex = 15;
            cbLeistungsart.ValueMember = "Key";
            cbLeistungsart.ValueChanged += new EventHandler(cbLeistungsart_ValueChanged);
            // 
            // bindingAuszahlung
            // 
            bindingAuszahlung.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // cbProduktvariante
            // 
            cbProduktvariante.DataSource = bindingProduktvariante;
            cbProduktvariante.DisplayMember = "Value";
            cbProduktvariante.DropDownStyle = DropDownStyle.DropDown;
            cbProduktvariante.Location = new Point(271, 21);
            cbProduktvariante.Name = "cbProduktvariante";
            cbProduktvariante.Size = new Size(129, 21);
            cbProduktvariante.TabIndex = 14;
            cbProduktvariante.ValueMember = "Key";
            cbProduktvariante.ValueChanged += new EventHandler(cbProduktvariante_ValueChanged);
            // 
            // bindingProduktvariante
            // 
            bindingProduktvariante.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // naNetto
            // 
            appearance10.TextTrimming = TextTrimming.None;
            naNetto.Appearance = appearance10;
            naNetto.AutoSize = false;
            naNetto.Location = new Point(675, 72);
            naNetto.Name = "naNetto";
            naNetto.PromptChar = ' ';
            naNetto.ReadOnly = true;
            naNetto.Size = new Size(100, 22);
            naNetto.TabIndex = 13;
            naNetto.TabNavigation = MaskedEditTabNavigation.NextControl;
            naNetto.TabStop = false;
            // 
            // lblNetto
            // 
            lblNetto.Location = new Point(421, 72);
            lblNetto.Name = "lblNetto";
            lblNetto.Size = new Size(238, 22);
            lblNetto.TabIndex = 12;
            lblNetto.Text = "= Kapitalleistung netto";
            // 
            // naSVSteuer
            // 
            appearance11.TextTrimming = TextTrimming.None;
            naSVSteuer.Appearance = appearance11;
            naSVSteuer.AutoSize = false;
            naSVSteuer.Location = new Point(675, 46);
            naSVSteuer.Name = "naSVSteuer";
            naSVSteuer.PromptChar = ' ';
            naSVSteuer.ReadOnly = true;
            naSVSteuer.Size = new Size(100, 22);
            naSVSteuer.TabIndex = 11;
            naSVSteuer.TabNavigation = MaskedEditTabNavigation.NextControl;
            naSVSteuer.TabStop = false;
            // 
            // ultraLabel12
            // 
            ultraLabel12.Location = new Point(421, 46);
            ultraLabel12.Name = "ultraLabel12";
            ultraLabel12.Size = new Size(218, 22);
            ultraLabel12.TabIndex = 10;
            ultraLabel12.Text = "- Steuern/Sozialabgaben";
            // 
            // naBrutto
            // 
            appearance12.TextTrimming = TextTrimming.None;
            naBrutto.Appearance = appearance12;
            naBrutto.AutoSize = false;
            naBrutto.Location = new Point(675, 20);
            naBrutto.Name = "naBrutto";
            naBrutto.PromptChar = ' ';
            naBrutto.ReadOnly = true;
            naBrutto.Size = new Size(100, 22);
            naBrutto.TabIndex = 9;
            naBrutto.TabNavigation = MaskedEditTabNavigation.NextControl;
            naBrutto.TabStop = false;
            // 
            // lblBrutto
            // 
            lblBrutto.Location = new Point(421, 20);
            lblBrutto.Name = "lblBrutto";
            lblBrutto.Size = new Size(238, 22);
            lblBrutto.TabIndex = 8;
            lblBrutto.Text = "Kapitalleistung brutto";
            // 
            // ultraLabel10
            // 
            ultraLabel10.Location = new Point(6, 72);
            ultraLabel10.Name = "ultraLabel10";
            ultraLabel10.Size = new Size(238, 22);
            ultraLabel10.TabIndex = 7;
            ultraLabel10.Text = "Rentenbeginnalter";
            // 
            // ultraLabel9
            // 
            ultraLabel9.Location = new Point(6, 46);
            ultraLabel9.Name = "ultraLabel9";
            ultraLabel9.Size = new Size(238, 22);
            ultraLabel9.TabIndex = 6;
            ultraLabel9.Text = "Leistungsart";
            // 
            // ultraLabel8
            // 
            ultraLabel8.Location = new Point(6, 20);
            ultraLabel8.Name = "ultraLabel8";
            ultraLabel8.Size = new Size(238, 22);
            ultraLabel8.TabIndex = 5;
            ultraLabel8.Text = "Produktvariante";
            // 
            // detailanalysen1
            // 
            detailanalysen1.Location = new Point(19, 370);
            detailanalysen1.Name = "detailanalysen1";
            detailanalysen1.Size = new Size(782, 63);
            detailanalysen1.Style = null;
            detailanalysen1.TabIndex = 348;
            // 
            // btnRechnerSteuersatzLeistungsphase
            // 
            appearance13.BackColor = Color.Blue;
            appearance13.ForeColor = Color.Blue;
            btnRechnerSteuersatzLeistungsphase.Appearance = appearance13;
            btnRechnerSteuersatzLeistungsphase.BackColorInternal = Color.Blue;
            btnRechnerSteuersatzLeistungsphase.ForeColor = Color.Blue;
            btnRechnerSteuersatzLeistungsphase.Location = new Point(646, 46);
            btnRechnerSteuersatzLeistungsphase.Name = "btnRechnerSteuersatzLeistungsphase";
            btnRechnerSteuersatzLeistungsphase.Size = new Size(22, 22);
            btnRechnerSteuersatzLeistungsphase.TabIndex = 295;
            btnRechnerSteuersatzLeistungsphase.TabStop = false;
            btnRechnerSteuersatzLeistungsphase.Tag = "calcButton";
            btnRechnerSteuersatzLeistungsphase.Click += new EventHandler(btnRechnerSteuersatzLeistungsphase_Click);
            // 
            // Beitragsvorgabe
            // 
            AutoScaleMode = AutoScaleMode.None;
            Controls.Add(ultraGroupBox3);
            Controls.Add(ultraGroupBox2);
            Controls.Add(ultraGroupBox1);
            Controls.Add(detailanalysen1);
            Name = "Beitragsvorgabe";
            Size = new Size(804, 553);
            ((ISupportInitialize)ultraGroupBox1).EndInit();
            ultraGroupBox1.ResumeLayout(false);
            ((ISupportInitialize)naAGZuschuss_I).EndInit();
            ((ISupportInitialize)neEntgeltUmwandlung).EndInit();
            ((ISupportInitialize)ultraGroupBox2).EndInit();
            ultraGroupBox2.ResumeLayout(false);
            ((ISupportInitialize)naGesamtbeitrag).EndInit();
            ((ISupportInitialize)naAGZuschuss_II).EndInit();
            ((ISupportInitialize)naSozialabgabenersparnis).EndInit();
            ((ISupportInitialize)naSteuerersparnis).EndInit();
            ((ISupportInitialize)naNettoaufwand).EndInit();
            ((ISupportInitialize)ultraGroupBox3).EndInit();
            ultraGroupBox3.ResumeLayout(false);
            ultraGroupBox3.PerformLayout();
            ((ISupportInitialize)cbRentenbeginn).EndInit();
            ((ISupportInitialize)cbLeistungsart).EndInit();
            ((ISupportInitialize)bindingAuszahlung).EndInit();
            ((ISupportInitialize)cbProduktvariante).EndInit();
            ((ISupportInitialize)bindingProduktvariante).EndInit();
            ((ISupportInitialize)naNetto).EndInit();
            ((ISupportInitialize)naSVSteuer).EndInit();
            ((ISupportInitialize)naBrutto).EndInit();
            ResumeLayout(false);
        }

        #endregion
    }
}
