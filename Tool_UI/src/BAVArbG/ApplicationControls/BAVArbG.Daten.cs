/*
 * A WinForms control for entering a customer's company data: name, federal state, the number of
 * employees in each monthly salary band, and per-band subsidy flags, with read-only savings
 * percentages and a tax rate beside them. The constructor fills the state drop-down and applies
 * the configured style. DataUpdated copies values from Kunde and its scenario into the controls
 * and formats the band labels from thresholds computed for the calculation year. The event
 * handlers write edits back, and each band value goes to both getBAVArbG() and getBAVArbG2(). The
 * handlers use the szenario field, so DataUpdated must run before any edit is handled. The midijob
 * band row is created hidden but is still filled.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Tool_UI.BAVArbG.ApplicationFrames;
namespace Tool_UI.BAVArbG.ApplicationControls
{
    public class Daten : UIBasis
    {
        /// <summary>
        /// Cached by DataUpdated from Kunde.getSzenario(). The handlers write through this
        /// reference, so it must have been set by a DataUpdated call first.
        /// </summary>
        private Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbGSzenario szenario;
        /// <summary>
        /// Re-entrancy guard for DataUpdated. While it is true, a nested call returns at once. The
        /// handlers do not check it, so the CheckedChanged events raised by DataUpdated write the
        /// same values back into the model.
        /// </summary>
        private bool updating = false;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        private Infragistics.Win.Misc.UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private Infragistics.Win.Misc.UltraGroupBox grpBedarfsdeckung;
        private Infragistics.Win.Misc.UltraLabel lblDurchschnittsgehaltZwischenBBGRV;
        private Infragistics.Win.Misc.UltraLabel lblDurchschnittsgehaltUeberBBGRV;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel lblName;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtName;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBundesland;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraLabel lblDurchschnittsgehaltZwParagraph100_BBGKV;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkGewaehrungZuschuss_VerdienstUeber_BBGRV;
        private PercentageInput neUnternehmenssteuersatz;
        private IntegerInput neAnzahlMA_VerdienstZwParagraph100_BBGKV;
        private IntegerInput neAnzahlMA_VerdienstZwischenBBGKV_BBGRV;
        private IntegerInput neAnzahlMA_VerdienstUeber_BBGRV;
        private Infragistics.Win.Misc.UltraButton btnAdressdaten;
        private PercentageInput naProzentSVErsparnisZwParagraph100_BBGKV;
        private PercentageInput naProzentSVErsparnisZwischenBBGKV_BBGRV;
        private PercentageInput naProzentSVErsparnisUeberBBGKV_BBGRV;
        private CalcButton btnUmlagesaetze;
        private System.Windows.Forms.BindingSource bindingBundesland;
        private InfoButton infoDurchschnittsgehaltZwParagraph100_BBGKV;
        private CalcButton calcUnternehmensteuersatz;
        private UltraGroupBox ultraGroupBox1;
        private UltraCheckEditor chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100;
        private PercentageInput naProzentSVErsparnisZwMidijob_Paragraph100;
        private IntegerInput neAnzahlMA_VerdienstZwMidijob_Paragraph100;
        private InfoButton infoDurchschnittsgehaltZwMidijob_Paragraph100;
        private UltraLabel lblDurchschnittsgehaltZwMidijob_Paragraph100;

        public Daten()
        {
            InitializeComponent();
            // Keyed by display text so the drop-down lists the states alphabetically. Add throws
            // if two states share the same text.
            SortedList<string, KeyValuePairJN<System.Enum, string>> sortedList = new SortedList<string, KeyValuePairJN<System.Enum, string>> { };

            foreach (KeyValuePairJN<System.Enum, string> enumWithText in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Bundesland)))
            {
                sortedList.Add(enumWithText.Value, enumWithText);
            }

            foreach (KeyValuePair<string, KeyValuePairJN<System.Enum, string>> kvp in sortedList)
            {
                // The binding uses DisplayMember "Value" (the text) and ValueMember "Key" (the
                // enum), so cbBundesland.Value yields a Bundesland.
                bindingBundesland.Add(kvp.Value);
            }

            setVisualStyle();

            registerKeyEventHandler(this);

            // Without an application context, the control keeps the colours, visibility and image
            // set in InitializeComponent.
            if (AppContextProvider.getApplicationContext() != null)
            {
                this.txtName.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
                // The Umlagesätze button is shown only when the UI settings enable it.
                this.btnUmlagesaetze.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBavArgbUmlageInput();
                this.btnAdressdaten.Appearance.Image = ResourceHelper.getResourceImage("Home Edit16.png");
            }
        }

        override public void DataUpdated()
        {
            // A call that arrives while a refresh is already running does nothing.
            if (updating)
                return;
            updating = true;
            szenario = (Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbGSzenario)Kunde.getSzenario();

            txtName.Text = Kunde.getInteressent().getName();
            cbBundesland.Value = Kunde.getBundesland();

            // Thresholds are derived from the calculation year plus three growth rates taken from
            // the new-customer default settings.
            var kernparameterUtil = new ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil(
                            AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()
            , UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest()
            , UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst()
            , UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());

            decimal bbgGkv = kernparameterUtil.getBBGGKV();
            // Unlike the GKV limit, the RV limit depends on the customer's state, so it changes
            // when cbBundesland changes. The labels pick up the new limit only on the next
            // DataUpdated.
            decimal bggRV = kernparameterUtil.getBBGGRV(Kunde.getBundesland());
            decimal steuerBruttoGrenzeParagraph100 = szenario.getSteuerBruttoGrenzeParagraph100();
            decimal midijobGrenze = kernparameterUtil.getKernparameter().getMidijobgrenze();
            // C2 formats as currency in the current culture with two decimals. Under de-DE, 1234.5
            // becomes "1.234,50 €".
            this.lblDurchschnittsgehaltUeberBBGRV.Text = string.Format("größer als {0:C2} pro Monat", bggRV);
            this.lblDurchschnittsgehaltZwischenBBGRV.Text = string.Format("zwischen {0:C2} und {1:C2} pro Monat", bbgGkv, bggRV);
            this.lblDurchschnittsgehaltZwParagraph100_BBGKV.Text = string.Format("kleiner als {0:C2} pro Monat", bbgGkv);
            // Uses the scenario's §100 gross limit as the upper bound. The other labels use limits
            // from kernparameterUtil.
            this.lblDurchschnittsgehaltZwMidijob_Paragraph100.Text = string.Format("zwischen {0:C2} und {1:C2} pro Monat", midijobGrenze, steuerBruttoGrenzeParagraph100);

            this.neAnzahlMA_VerdienstUeber_BBGRV.Value = szenario.getBAVArbG().getAnzahlMA_VerdienstUeber_BBGRV();
            this.neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.Value = szenario.getBAVArbG().getAnzahlMA_VerdienstZwischenBBGKV_BBGRV();
            this.neAnzahlMA_VerdienstZwParagraph100_BBGKV.Value = szenario.getBAVArbG().getAnzahlMA_VerdienstZwischenParagraph100_BBGKV();
            this.neAnzahlMA_VerdienstZwMidijob_Paragraph100.Value = szenario.getBAVArbG().getAnzahlMA_VerdienstZwischenMidijob_Paragraph100();

            // The top band's savings field is always set to 0 and is not read from the model.
            this.naProzentSVErsparnisUeberBBGKV_BBGRV.Value = 0;
            this.naProzentSVErsparnisZwischenBBGKV_BBGRV.Value = szenario.getBAVArbG().getProzentSVErsparnisZwischenBBGKV_BBGRV();
            this.naProzentSVErsparnisZwParagraph100_BBGKV.Value = szenario.getBAVArbG().getProzentSVErsparnisZwischenParagraph100_BBGKV();
            this.naProzentSVErsparnisZwMidijob_Paragraph100.Value = szenario.getBAVArbG().getProzentSVErsparnisZwischenMidijob_Paragraph100();

            // Setting Checked raises CheckedChanged, which writes the same flag to both model
            // objects.
            this.chkGewaehrungZuschuss_VerdienstUeber_BBGRV.Checked = szenario.getBAVArbG().isGewaehrungZuschussVerdienstUeberBBGRV();
            this.chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV.Checked = szenario.getBAVArbG().isGewaehrungZuschussVerdienstZwischenBBGKVBBGRV();
            this.chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV.Checked = szenario.getBAVArbG().isGewaehrungZuschussVerdienstZwischenParagraph100BBGKV();
            this.chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.Checked = szenario.getBAVArbG().isGewaehrungZuschussVerdienstZwischenMidijobParagraph100();
            this.neUnternehmenssteuersatz.Value = szenario.getBAVArbG().getUnternehmenssteuersatz();

            // Runs after all fields are filled, so validation sees the loaded name.
            checkValidation();

            updating = false;
        }

        override public ValidationErgebnis validateControl()
        {
            ValidationErgebnis ergebnis = new ValidationErgebnis();
            // The only rule is that the name is not null or empty. No other field affects
            // validity.
            if (StringUtilJN.isNullOrEmpty(Kunde.getInteressent().getName()) == true)
            {
                ergebnis.setIsValid(false);
            }
            else
            {
                ergebnis.setIsValid(true);
            }
            return ergebnis;
        }

        /// <summary>
        /// The components container holds bindingBundesland, so disposing it releases the binding
        /// source along with the control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }



        private void cbBundesland_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Kunde is null before any data is bound. Value is null when nothing is selected. In
            // both cases the model is left alone.
            if ((Kunde == null) || cbBundesland.Value == null)
                return;

            // This cast relies on ValueMember "Key" holding the Bundesland enum.
            Bundesland bundesland = (Bundesland)cbBundesland.Value;

            Kunde.setBundesland(bundesland);
        }

        /// <summary>
        /// Validated fires only after focus leaves the box, so a name still being typed has not
        /// reached the model yet. checkValidation runs even when Kunde is null.
        /// </summary>
        private void txtName_Validated(object sender, System.EventArgs e)
        {
            if (Kunde != null)
            {
                // The model is updated first so that checkView and the data-changed flag see the
                // new name.
                Kunde.getInteressent().setName(txtName.Text);
                baseController.checkView();
                baseController.SetDataChanged(true);
            }
            checkValidation();
        }

        private void btnAdressdaten_Click(object sender, System.EventArgs e)
        {
            // A modal dialog owned by this control. Its result is not read here.
            Common_UI.ApplicationFrames.ErfassungAdressdatenKunde frm = new Common_UI.ApplicationFrames.ErfassungAdressdatenKunde();
            frm.ShowDialog(this);
        }

        /// <summary>
        /// Each flag is written to both getBAVArbG() and getBAVArbG2() so the two stay equal.
        /// DataUpdated reads only getBAVArbG().
        /// </summary>
        private void chkGewaehrungZuschuss_VerdienstUeber_BBGRV_CheckedChanged(object sender, System.EventArgs e)
        {
            this.szenario.getBAVArbG().setGewaehrungZuschussVerdienstUeberBBGRV(this.chkGewaehrungZuschuss_VerdienstUeber_BBGRV.Checked);
            this.szenario.getBAVArbG2().setGewaehrungZuschussVerdienstUeberBBGRV(this.chkGewaehrungZuschuss_VerdienstUeber_BBGRV.Checked);
        }

        private void chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV_CheckedChanged(object sender, System.EventArgs e)
        {
            this.szenario.getBAVArbG().setGewaehrungZuschussVerdienstZwischenBBGKVBBGRV(this.chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV.Checked);
            this.szenario.getBAVArbG2().setGewaehrungZuschussVerdienstZwischenBBGKVBBGRV(this.chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV.Checked);
        }

        private void chkGewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV_CheckedChanged(object sender, System.EventArgs e)
        {
            // The handler's name says "Zwischen" and the control's name says "Zw", but both refer
            // to the §100–BBGKV band checkbox.
            this.szenario.getBAVArbG().setGewaehrungZuschussVerdienstZwischenParagraph100BBGKV(this.chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV.Checked);
            this.szenario.getBAVArbG2().setGewaehrungZuschussVerdienstZwischenParagraph100BBGKV(this.chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV.Checked);
        }

        private void chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100_CheckedChanged(object sender, System.EventArgs e)
        {
            // Bound to a checkbox that InitializeComponent hides. It fires only when DataUpdated
            // changes its state.
            this.szenario.getBAVArbG().setGewaehrungZuschussVerdienstZwischenMidijobParagraph100(this.chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.Checked);
            this.szenario.getBAVArbG2().setGewaehrungZuschussVerdienstZwischenMidijobParagraph100(this.chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.Checked);
        }

        /// <summary>
        /// Employee counts are committed on Validated, that is, when focus leaves the field. Both
        /// model objects receive the same count.
        /// </summary>
        private void neAnzahlMA_VerdienstUeber_BBGRV_Validated(object sender, System.EventArgs e)
        {
            this.szenario.getBAVArbG().setAnzahlMA_VerdienstUeber_BBGRV((int)this.neAnzahlMA_VerdienstUeber_BBGRV.Value);
            this.szenario.getBAVArbG2().setAnzahlMA_VerdienstUeber_BBGRV((int)this.neAnzahlMA_VerdienstUeber_BBGRV.Value);
        }

        private void neAnzahlMA_VerdienstZwischenBBGKV_BBGRV_Validated(object sender, System.EventArgs e)
        {
            this.szenario.getBAVArbG().setAnzahlMA_VerdienstZwischenBBGKV_BBGRV((int)this.neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.Value);
            this.szenario.getBAVArbG2().setAnzahlMA_VerdienstZwischenBBGKV_BBGRV((int)this.neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.Value);
        }

        private void neAnzahlMA_VerdienstZwischenParagraph100_BBGKV_Validated(object sender, System.EventArgs e)
        {
            this.szenario.getBAVArbG().setAnzahlMA_VerdienstZwischenParagraph100_BBGKV((int)this.neAnzahlMA_VerdienstZwParagraph100_BBGKV.Value);
            this.szenario.getBAVArbG2().setAnzahlMA_VerdienstZwischenParagraph100_BBGKV((int)this.neAnzahlMA_VerdienstZwParagraph100_BBGKV.Value);
        }

        private void neAnzahlMA_VerdienstZwMidijob_Paragraph100_Validated(object sender, System.EventArgs e)
        {
            // This field is hidden, so it normally gets focus only if code makes it visible.
            this.szenario.getBAVArbG().setAnzahlMA_VerdienstZwischenMidijob_Paragraph100((int)this.neAnzahlMA_VerdienstZwMidijob_Paragraph100.Value);
            this.szenario.getBAVArbG2().setAnzahlMA_VerdienstZwischenMidijob_Paragraph100((int)this.neAnzahlMA_VerdienstZwMidijob_Paragraph100.Value);
        }

        /// <summary>
        /// Both model objects are marked dirty and the view is reloaded however the dialog was
        /// closed, so changed levy rates show at once.
        /// </summary>
        private void btnUmlagesaetze_Click(object sender, System.EventArgs e)
        {
            ErfassungUmlage frm = new ErfassungUmlage();
            frm.ShowDialog();
            this.szenario.getBAVArbG().setDirty(true);
            this.szenario.getBAVArbG2().setDirty(true);
            DataUpdated();
        }

        /// <summary>
        /// Both info buttons open the same salary-limits info box.
        /// </summary>
        private void infoDurchschnittsgehaltParagraph100_BBGKV_Click(object sender, System.EventArgs e)
        {
            openInfoBox("InfoBAVAGFRGehaltsgrenzen", "Gehaltsgrenzen", "Gehaltsgrenzen");
        }

        private void infoDurchschnittsgehaltZwMidijob_Paragraph100_Click(object sender, System.EventArgs e)
        {
            openInfoBox("InfoBAVAGFRGehaltsgrenzen", "Gehaltsgrenzen", "Gehaltsgrenzen");
        }

        /// <summary>
        /// The tax-rate field is read-only and is not refreshed here. A changed rate appears only
        /// on the next DataUpdated.
        /// </summary>
        private void calcUnternehmensteuersatz_Click(object sender, System.EventArgs e)
        {
            ErfassungUnternehmenssteuersatz frm = new ErfassungUnternehmenssteuersatz();
            frm.ShowDialog();
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance72 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance89 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance84 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance131 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter5 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance132 = new Infragistics.Win.Appearance();
            grpInfoKeinProduktAusgewaehlt = new UltraGroupBox();
            lblHinweisKeinProduktAusgewaehlt = new UltraLabel();
            grpBedarfsdeckung = new UltraGroupBox();
            calcUnternehmensteuersatz = new CalcButton();
            btnUmlagesaetze = new CalcButton();
            neUnternehmenssteuersatz = new PercentageInput();
            label10 = new UltraLabel();
            btnAdressdaten = new UltraButton();
            label9 = new UltraLabel();
            cbBundesland = new UltraComboEditor();
            bindingBundesland = new System.Windows.Forms.BindingSource(components);
            txtName = new UltraTextEditor();
            lblName = new UltraLabel();
            label6 = new UltraLabel();
            infoDurchschnittsgehaltZwParagraph100_BBGKV = new InfoButton();
            naProzentSVErsparnisZwParagraph100_BBGKV = new PercentageInput();
            naProzentSVErsparnisZwischenBBGKV_BBGRV = new PercentageInput();
            naProzentSVErsparnisUeberBBGKV_BBGRV = new PercentageInput();
            chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV = new UltraCheckEditor();
            chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV = new UltraCheckEditor();
            chkGewaehrungZuschuss_VerdienstUeber_BBGRV = new UltraCheckEditor();
            neAnzahlMA_VerdienstZwParagraph100_BBGKV = new IntegerInput();
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV = new IntegerInput();
            neAnzahlMA_VerdienstUeber_BBGRV = new IntegerInput();
            lblDurchschnittsgehaltZwParagraph100_BBGKV = new UltraLabel();
            lblDurchschnittsgehaltZwischenBBGRV = new UltraLabel();
            lblDurchschnittsgehaltUeberBBGRV = new UltraLabel();
            label5 = new UltraLabel();
            label4 = new UltraLabel();
            label3 = new UltraLabel();
            ultraGroupBox1 = new UltraGroupBox();
            chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100 = new UltraCheckEditor();
            naProzentSVErsparnisZwMidijob_Paragraph100 = new PercentageInput();
            neAnzahlMA_VerdienstZwMidijob_Paragraph100 = new IntegerInput();
            infoDurchschnittsgehaltZwMidijob_Paragraph100 = new InfoButton();
            lblDurchschnittsgehaltZwMidijob_Paragraph100 = new UltraLabel();
            ((System.ComponentModel.ISupportInitialize)grpInfoKeinProduktAusgewaehlt).BeginInit();
            grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)grpBedarfsdeckung).BeginInit();
            grpBedarfsdeckung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)neUnternehmenssteuersatz).BeginInit();
            ((System.ComponentModel.ISupportInitialize)cbBundesland).BeginInit();
            ((System.ComponentModel.ISupportInitialize)bindingBundesland).BeginInit();
            ((System.ComponentModel.ISupportInitialize)txtName).BeginInit();
            ((System.ComponentModel.ISupportInitialize)naProzentSVErsparnisZwParagraph100_BBGKV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)naProzentSVErsparnisZwischenBBGKV_BBGRV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)naProzentSVErsparnisUeberBBGKV_BBGRV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)chkGewaehrungZuschuss_VerdienstUeber_BBGRV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)neAnzahlMA_VerdienstZwParagraph100_BBGKV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)neAnzahlMA_VerdienstZwischenBBGKV_BBGRV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)neAnzahlMA_VerdienstUeber_BBGRV).BeginInit();
            ((System.ComponentModel.ISupportInitialize)ultraGroupBox1).BeginInit();
            ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100).BeginInit();
            ((System.ComponentModel.ISupportInitialize)naProzentSVErsparnisZwMidijob_Paragraph100).BeginInit();
            ((System.ComponentModel.ISupportInitialize)neAnzahlMA_VerdienstZwMidijob_Paragraph100).BeginInit();
            SuspendLayout();
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            grpInfoKeinProduktAusgewaehlt.Controls.Add(lblHinweisKeinProduktAusgewaehlt);
            grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(19, 14);
            grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(785, 51);
            grpInfoKeinProduktAusgewaehlt.TabIndex = 36;
            grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(305, 14);
            lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske 'Auswahl' kein Produkt ausgewählt.";
            // 
            // grpBedarfsdeckung
            // 
            grpBedarfsdeckung.Controls.Add(calcUnternehmensteuersatz);
            grpBedarfsdeckung.Controls.Add(btnUmlagesaetze);
            grpBedarfsdeckung.Controls.Add(neUnternehmenssteuersatz);
            grpBedarfsdeckung.Controls.Add(label10);
            grpBedarfsdeckung.Controls.Add(btnAdressdaten);
            grpBedarfsdeckung.Controls.Add(label9);
            grpBedarfsdeckung.Controls.Add(cbBundesland);
            grpBedarfsdeckung.Controls.Add(txtName);
            grpBedarfsdeckung.Controls.Add(lblName);
            grpBedarfsdeckung.Controls.Add(label6);
            grpBedarfsdeckung.Location = new System.Drawing.Point(19, 5);
            grpBedarfsdeckung.Name = "grpBedarfsdeckung";
            grpBedarfsdeckung.Size = new System.Drawing.Size(785, 111);
            grpBedarfsdeckung.TabIndex = 0;
            grpBedarfsdeckung.Text = "Unternehmensdaten";
            // 
            // calcUnternehmensteuersatz
            // 
            appearance75.BackColor = System.Drawing.Color.Blue;
            appearance75.ForeColor = System.Drawing.Color.Blue;
            calcUnternehmensteuersatz.Appearance = appearance75;
            calcUnternehmensteuersatz.Location = new System.Drawing.Point(339, 67);
            calcUnternehmensteuersatz.Name = "calcUnternehmensteuersatz";
            calcUnternehmensteuersatz.Size = new System.Drawing.Size(22, 22);
            calcUnternehmensteuersatz.TabIndex = 319;
            calcUnternehmensteuersatz.TabStop = false;
            calcUnternehmensteuersatz.Tag = "calcButton";
            calcUnternehmensteuersatz.Click += new System.EventHandler(this.calcUnternehmensteuersatz_Click);
            // 
            // btnUmlagesaetze
            // 
            appearance72.BackColor = System.Drawing.Color.Blue;
            appearance72.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            appearance72.ForeColor = System.Drawing.Color.Blue;
            btnUmlagesaetze.Appearance = appearance72;
            btnUmlagesaetze.BackColorInternal = System.Drawing.Color.White;
            btnUmlagesaetze.ButtonStyle = UIElementButtonStyle.WindowsVista;
            btnUmlagesaetze.ForeColor = System.Drawing.Color.Blue;
            btnUmlagesaetze.Location = new System.Drawing.Point(478, 41);
            btnUmlagesaetze.Name = "btnUmlagesaetze";
            btnUmlagesaetze.Size = new System.Drawing.Size(123, 25);
            btnUmlagesaetze.TabIndex = 42;
            btnUmlagesaetze.TabStop = false;
            btnUmlagesaetze.Tag = "calcButtonBig";
            btnUmlagesaetze.Text = "Umlagesätze";
            btnUmlagesaetze.Click += new System.EventHandler(this.btnUmlagesaetze_Click);
            // 
            // neUnternehmenssteuersatz
            // 
            appearance32.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance32.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neUnternehmenssteuersatz.Appearance = appearance32;
            neUnternehmenssteuersatz.AutoSize = false;
            neUnternehmenssteuersatz.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            neUnternehmenssteuersatz.DataFilter = percentageDataFilter1;
            neUnternehmenssteuersatz.Location = new System.Drawing.Point(367, 67);
            neUnternehmenssteuersatz.MaskInput = "nnn.nn\\%";
            neUnternehmenssteuersatz.Name = "neUnternehmenssteuersatz";
            neUnternehmenssteuersatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            neUnternehmenssteuersatz.PromptChar = ' ';
            neUnternehmenssteuersatz.ReadOnly = true;
            neUnternehmenssteuersatz.Size = new System.Drawing.Size(96, 22);
            neUnternehmenssteuersatz.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            neUnternehmenssteuersatz.TabIndex = 12;
            neUnternehmenssteuersatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // label10
            // 
            label10.Location = new System.Drawing.Point(16, 67);
            label10.Name = "label10";
            label10.Size = new System.Drawing.Size(188, 22);
            label10.TabIndex = 25;
            label10.Text = "Unternehmenssteuersatz";
            // 
            // btnAdressdaten
            // 
            appearance89.BorderColor = System.Drawing.SystemColors.Control;
            appearance89.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearance89.ImageVAlign = Infragistics.Win.VAlign.Top;
            btnAdressdaten.Appearance = appearance89;
            btnAdressdaten.BackColorInternal = System.Drawing.Color.Transparent;
            btnAdressdaten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            btnAdressdaten.Location = new System.Drawing.Point(247, 41);
            btnAdressdaten.Name = "btnAdressdaten";
            btnAdressdaten.Size = new System.Drawing.Size(23, 23);
            btnAdressdaten.TabIndex = 21;
            btnAdressdaten.TabStop = false;
            btnAdressdaten.Tag = "ignore";
            btnAdressdaten.Click += new System.EventHandler(this.btnAdressdaten_Click);
            // 
            // label9
            // 
            label9.Location = new System.Drawing.Point(16, 41);
            label9.Name = "label9";
            label9.Size = new System.Drawing.Size(205, 23);
            label9.TabIndex = 20;
            label9.Text = "Ansässig im Bundesland";
            // 
            // cbBundesland
            // 
            this.cbBundesland.DataSource = this.bindingBundesland;
            this.cbBundesland.DisplayMember = "Value";
            this.cbBundesland.DropDownListWidth = 184;
            this.cbBundesland.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBundesland.Location = new System.Drawing.Point(279, 41);
            this.cbBundesland.Name = "cbBundesland";
            this.cbBundesland.Size = new System.Drawing.Size(184, 21);
            this.cbBundesland.TabIndex = 2;
            this.cbBundesland.ValueMember = "Key";
            this.cbBundesland.ValueChanged += new System.EventHandler(this.cbBundesland_SelectedIndexChanged);
            // 
            // bindingBundesland
            // 
            this.bindingBundesland.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // txtName
            // 
            this.txtName.Location = new System.Drawing.Point(279, 16);
            this.txtName.Name = "txtName";
            this.txtName.Size = new System.Drawing.Size(184, 21);
            this.txtName.TabIndex = 1;
            this.txtName.Tag = "inputMandatory";
            this.txtName.Validated += new System.EventHandler(this.txtName_Validated);
            // 
            // lblName
            // 
            this.lblName.Location = new System.Drawing.Point(16, 16);
            this.lblName.Name = "lblName";
            this.lblName.Size = new System.Drawing.Size(205, 20);
            this.lblName.TabIndex = 18;
            this.lblName.Text = "Unternehmensname";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(46, 120);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(188, 22);
            this.label6.TabIndex = 5;
            // 
            // infoDurchschnittsgehaltZwParagraph100_BBGKV
            // 
            appearance84.BackColor = System.Drawing.Color.Red;
            appearance84.ForeColor = System.Drawing.Color.Red;
            infoDurchschnittsgehaltZwParagraph100_BBGKV.Appearance = appearance84;
            infoDurchschnittsgehaltZwParagraph100_BBGKV.BackColorInternal = System.Drawing.Color.Red;
            infoDurchschnittsgehaltZwParagraph100_BBGKV.ForeColor = System.Drawing.Color.Red;
            infoDurchschnittsgehaltZwParagraph100_BBGKV.Location = new System.Drawing.Point(334, 94);
            infoDurchschnittsgehaltZwParagraph100_BBGKV.Name = "infoDurchschnittsgehaltZwParagraph100_BBGKV";
            infoDurchschnittsgehaltZwParagraph100_BBGKV.Size = new System.Drawing.Size(22, 22);
            infoDurchschnittsgehaltZwParagraph100_BBGKV.TabIndex = 318;
            infoDurchschnittsgehaltZwParagraph100_BBGKV.TabStop = false;
            infoDurchschnittsgehaltZwParagraph100_BBGKV.Tag = "infoButton";
            infoDurchschnittsgehaltZwParagraph100_BBGKV.Text = "infoButton1";
            infoDurchschnittsgehaltZwParagraph100_BBGKV.Click += new System.EventHandler(this.infoDurchschnittsgehaltParagraph100_BBGKV_Click);
            // 
            // naProzentSVErsparnisZwParagraph100_BBGKV
            // 
            appearance36.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance36.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance36.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            naProzentSVErsparnisZwParagraph100_BBGKV.Appearance = appearance36;
            naProzentSVErsparnisZwParagraph100_BBGKV.AutoSize = false;
            naProzentSVErsparnisZwParagraph100_BBGKV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            naProzentSVErsparnisZwParagraph100_BBGKV.DataFilter = percentageDataFilter2;
            naProzentSVErsparnisZwParagraph100_BBGKV.Location = new System.Drawing.Point(520, 94);
            naProzentSVErsparnisZwParagraph100_BBGKV.MaskInput = "nnn.nnn\\%";
            naProzentSVErsparnisZwParagraph100_BBGKV.Name = "naProzentSVErsparnisZwParagraph100_BBGKV";
            naProzentSVErsparnisZwParagraph100_BBGKV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            naProzentSVErsparnisZwParagraph100_BBGKV.PromptChar = ' ';
            naProzentSVErsparnisZwParagraph100_BBGKV.ReadOnly = true;
            naProzentSVErsparnisZwParagraph100_BBGKV.Size = new System.Drawing.Size(96, 22);
            naProzentSVErsparnisZwParagraph100_BBGKV.TabIndex = 10;
            naProzentSVErsparnisZwParagraph100_BBGKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naProzentSVErsparnisZwParagraph100_BBGKV.TabStop = false;
            // 
            // naProzentSVErsparnisZwischenBBGKV_BBGRV
            // 
            appearance37.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance37.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance37.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            naProzentSVErsparnisZwischenBBGKV_BBGRV.Appearance = appearance37;
            naProzentSVErsparnisZwischenBBGKV_BBGRV.AutoSize = false;
            naProzentSVErsparnisZwischenBBGKV_BBGRV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            naProzentSVErsparnisZwischenBBGKV_BBGRV.DataFilter = percentageDataFilter3;
            naProzentSVErsparnisZwischenBBGKV_BBGRV.Location = new System.Drawing.Point(520, 69);
            naProzentSVErsparnisZwischenBBGKV_BBGRV.MaskInput = "nnn.nnn\\%";
            naProzentSVErsparnisZwischenBBGKV_BBGRV.Name = "naProzentSVErsparnisZwischenBBGKV_BBGRV";
            naProzentSVErsparnisZwischenBBGKV_BBGRV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            naProzentSVErsparnisZwischenBBGKV_BBGRV.PromptChar = ' ';
            naProzentSVErsparnisZwischenBBGKV_BBGRV.ReadOnly = true;
            naProzentSVErsparnisZwischenBBGKV_BBGRV.Size = new System.Drawing.Size(96, 22);
            naProzentSVErsparnisZwischenBBGKV_BBGRV.TabIndex = 7;
            naProzentSVErsparnisZwischenBBGKV_BBGRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naProzentSVErsparnisZwischenBBGKV_BBGRV.TabStop = false;
            // 
            // naProzentSVErsparnisUeberBBGKV_BBGRV
            // 
            appearance38.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance38.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance38.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            naProzentSVErsparnisUeberBBGKV_BBGRV.Appearance = appearance38;
            naProzentSVErsparnisUeberBBGKV_BBGRV.AutoSize = false;
            naProzentSVErsparnisUeberBBGKV_BBGRV.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            naProzentSVErsparnisUeberBBGKV_BBGRV.DataFilter = percentageDataFilter4;
            naProzentSVErsparnisUeberBBGKV_BBGRV.Location = new System.Drawing.Point(520, 44);
            naProzentSVErsparnisUeberBBGKV_BBGRV.MaskInput = "nnn %";
            naProzentSVErsparnisUeberBBGKV_BBGRV.Name = "naProzentSVErsparnisUeberBBGKV_BBGRV";
            naProzentSVErsparnisUeberBBGKV_BBGRV.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            naProzentSVErsparnisUeberBBGKV_BBGRV.PromptChar = ' ';
            naProzentSVErsparnisUeberBBGKV_BBGRV.ReadOnly = true;
            naProzentSVErsparnisUeberBBGKV_BBGRV.Size = new System.Drawing.Size(96, 22);
            naProzentSVErsparnisUeberBBGKV_BBGRV.TabIndex = 4;
            naProzentSVErsparnisUeberBBGKV_BBGRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naProzentSVErsparnisUeberBBGKV_BBGRV.TabStop = false;
            // 
            // chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV
            // 
            chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV.Location = new System.Drawing.Point(688, 94);
            chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV.Name = "chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV";
            chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV.Size = new System.Drawing.Size(19, 22);
            chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV.TabIndex = 11;
            chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV.CheckedChanged += new System.EventHandler(this.chkGewaehrungZuschuss_VerdienstZwischenParagraph100_BBGKV_CheckedChanged);
            // 
            // chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV
            // 
            chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV.Location = new System.Drawing.Point(688, 69);
            chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV.Name = "chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV";
            chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV.Size = new System.Drawing.Size(19, 22);
            chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV.TabIndex = 8;
            chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV.CheckedChanged += new System.EventHandler(this.chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV_CheckedChanged);
            // 
            // chkGewaehrungZuschuss_VerdienstUeber_BBGRV
            // 
            chkGewaehrungZuschuss_VerdienstUeber_BBGRV.Location = new System.Drawing.Point(688, 44);
            chkGewaehrungZuschuss_VerdienstUeber_BBGRV.Name = "chkGewaehrungZuschuss_VerdienstUeber_BBGRV";
            chkGewaehrungZuschuss_VerdienstUeber_BBGRV.Size = new System.Drawing.Size(19, 22);
            chkGewaehrungZuschuss_VerdienstUeber_BBGRV.TabIndex = 5;
            chkGewaehrungZuschuss_VerdienstUeber_BBGRV.CheckedChanged += new System.EventHandler(this.chkGewaehrungZuschuss_VerdienstUeber_BBGRV_CheckedChanged);
            // 
            // neAnzahlMA_VerdienstZwParagraph100_BBGKV
            // 
            appearance39.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.Appearance = appearance39;
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.AutoSize = false;
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.Location = new System.Drawing.Point(362, 94);
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.Name = "neAnzahlMA_VerdienstZwParagraph100_BBGKV";
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.PromptChar = ' ';
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.Size = new System.Drawing.Size(100, 22);
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.TabIndex = 9;
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neAnzahlMA_VerdienstZwParagraph100_BBGKV.Validated += new System.EventHandler(this.neAnzahlMA_VerdienstZwischenParagraph100_BBGKV_Validated);
            // 
            // neAnzahlMA_VerdienstZwischenBBGKV_BBGRV
            // 
            appearance30.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.Appearance = appearance30;
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.AutoSize = false;
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.Location = new System.Drawing.Point(362, 69);
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.Name = "neAnzahlMA_VerdienstZwischenBBGKV_BBGRV";
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.PromptChar = ' ';
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.Size = new System.Drawing.Size(100, 22);
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.TabIndex = 6;
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neAnzahlMA_VerdienstZwischenBBGKV_BBGRV.Validated += new System.EventHandler(this.neAnzahlMA_VerdienstZwischenBBGKV_BBGRV_Validated);
            // 
            // neAnzahlMA_VerdienstUeber_BBGRV
            // 
            appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neAnzahlMA_VerdienstUeber_BBGRV.Appearance = appearance33;
            neAnzahlMA_VerdienstUeber_BBGRV.AutoSize = false;
            neAnzahlMA_VerdienstUeber_BBGRV.Location = new System.Drawing.Point(362, 44);
            neAnzahlMA_VerdienstUeber_BBGRV.Name = "neAnzahlMA_VerdienstUeber_BBGRV";
            neAnzahlMA_VerdienstUeber_BBGRV.PromptChar = ' ';
            neAnzahlMA_VerdienstUeber_BBGRV.Size = new System.Drawing.Size(100, 22);
            neAnzahlMA_VerdienstUeber_BBGRV.TabIndex = 3;
            neAnzahlMA_VerdienstUeber_BBGRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neAnzahlMA_VerdienstUeber_BBGRV.Validated += new System.EventHandler(this.neAnzahlMA_VerdienstUeber_BBGRV_Validated);
            // 
            // lblDurchschnittsgehaltZwParagraph100_BBGKV
            // 
            lblDurchschnittsgehaltZwParagraph100_BBGKV.Location = new System.Drawing.Point(34, 99);
            lblDurchschnittsgehaltZwParagraph100_BBGKV.Name = "lblDurchschnittsgehaltZwParagraph100_BBGKV";
            lblDurchschnittsgehaltZwParagraph100_BBGKV.Size = new System.Drawing.Size(307, 22);
            lblDurchschnittsgehaltZwParagraph100_BBGKV.TabIndex = 23;
            lblDurchschnittsgehaltZwParagraph100_BBGKV.Text = "lblDurchschnittsgehaltZwParagraph100_BBGKV";
            // 
            // lblDurchschnittsgehaltZwischenBBGRV
            // 
            lblDurchschnittsgehaltZwischenBBGRV.Location = new System.Drawing.Point(34, 74);
            lblDurchschnittsgehaltZwischenBBGRV.Name = "lblDurchschnittsgehaltZwischenBBGRV";
            lblDurchschnittsgehaltZwischenBBGRV.Size = new System.Drawing.Size(307, 22);
            lblDurchschnittsgehaltZwischenBBGRV.TabIndex = 7;
            lblDurchschnittsgehaltZwischenBBGRV.Text = "lblDurchschnittsgehaltZwischenBBGRV";
            // 
            // lblDurchschnittsgehaltUeberBBGRV
            // 
            lblDurchschnittsgehaltUeberBBGRV.Location = new System.Drawing.Point(34, 49);
            lblDurchschnittsgehaltUeberBBGRV.Name = "lblDurchschnittsgehaltUeberBBGRV";
            lblDurchschnittsgehaltUeberBBGRV.Size = new System.Drawing.Size(307, 22);
            lblDurchschnittsgehaltUeberBBGRV.TabIndex = 6;
            lblDurchschnittsgehaltUeberBBGRV.Text = "lblDurchschnittsgehaltUeberBBGRV";
            // 
            // label5
            // 
            label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label5.Location = new System.Drawing.Point(621, 19);
            label5.Name = "label5";
            label5.Size = new System.Drawing.Size(153, 22);
            label5.TabIndex = 4;
            label5.Text = "Gewährung AG-Zuschuss";
            // 
            // label4
            // 
            label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label4.Location = new System.Drawing.Point(442, 19);
            label4.Name = "label4";
            label4.Size = new System.Drawing.Size(176, 22);
            label4.TabIndex = 3;
            label4.Text = "Sozialversicherungsersparnis";
            // 
            // label3
            // 
            label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            label3.Location = new System.Drawing.Point(11, 19);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(346, 22);
            label3.TabIndex = 2;
            label3.Text = "Anzahl der Mitarbeiter mit einem Bruttogehalt";
            // 
            // ultraGroupBox1
            // 
            ultraGroupBox1.Controls.Add(chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100);
            ultraGroupBox1.Controls.Add(naProzentSVErsparnisZwMidijob_Paragraph100);
            ultraGroupBox1.Controls.Add(neAnzahlMA_VerdienstZwMidijob_Paragraph100);
            ultraGroupBox1.Controls.Add(infoDurchschnittsgehaltZwMidijob_Paragraph100);
            ultraGroupBox1.Controls.Add(lblDurchschnittsgehaltZwMidijob_Paragraph100);
            ultraGroupBox1.Controls.Add(label3);
            ultraGroupBox1.Controls.Add(infoDurchschnittsgehaltZwParagraph100_BBGKV);
            ultraGroupBox1.Controls.Add(label4);
            ultraGroupBox1.Controls.Add(label5);
            ultraGroupBox1.Controls.Add(naProzentSVErsparnisZwParagraph100_BBGKV);
            ultraGroupBox1.Controls.Add(lblDurchschnittsgehaltUeberBBGRV);
            ultraGroupBox1.Controls.Add(naProzentSVErsparnisZwischenBBGKV_BBGRV);
            ultraGroupBox1.Controls.Add(lblDurchschnittsgehaltZwischenBBGRV);
            ultraGroupBox1.Controls.Add(naProzentSVErsparnisUeberBBGKV_BBGRV);
            ultraGroupBox1.Controls.Add(lblDurchschnittsgehaltZwParagraph100_BBGKV);
            ultraGroupBox1.Controls.Add(chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV);
            ultraGroupBox1.Controls.Add(neAnzahlMA_VerdienstUeber_BBGRV);
            ultraGroupBox1.Controls.Add(chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV);
            ultraGroupBox1.Controls.Add(neAnzahlMA_VerdienstZwischenBBGKV_BBGRV);
            ultraGroupBox1.Controls.Add(chkGewaehrungZuschuss_VerdienstUeber_BBGRV);
            ultraGroupBox1.Controls.Add(neAnzahlMA_VerdienstZwParagraph100_BBGKV);
            ultraGroupBox1.Location = new System.Drawing.Point(19, 122);
            ultraGroupBox1.Name = "ultraGroupBox1";
            ultraGroupBox1.Size = new System.Drawing.Size(785, 154);
            ultraGroupBox1.TabIndex = 37;
            ultraGroupBox1.Text = "Gehaltsdaten pro Monat";
            // 
            // chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100
            // 
            chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.Location = new System.Drawing.Point(688, 119);
            chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.Name = "chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100";
            chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.Size = new System.Drawing.Size(19, 22);
            chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.TabIndex = 323;
            chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.Visible = false;
            chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100.CheckedChanged += new System.EventHandler(this.chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100_CheckedChanged);
            // 
            // naProzentSVErsparnisZwMidijob_Paragraph100
            // 
            appearance131.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance131.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance131.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            naProzentSVErsparnisZwMidijob_Paragraph100.Appearance = appearance131;
            naProzentSVErsparnisZwMidijob_Paragraph100.AutoSize = false;
            naProzentSVErsparnisZwMidijob_Paragraph100.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            naProzentSVErsparnisZwMidijob_Paragraph100.DataFilter = percentageDataFilter5;
            naProzentSVErsparnisZwMidijob_Paragraph100.Location = new System.Drawing.Point(520, 119);
            naProzentSVErsparnisZwMidijob_Paragraph100.MaskInput = "nnn.nnn\\%";
            naProzentSVErsparnisZwMidijob_Paragraph100.Name = "naProzentSVErsparnisZwMidijob_Paragraph100";
            naProzentSVErsparnisZwMidijob_Paragraph100.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            naProzentSVErsparnisZwMidijob_Paragraph100.PromptChar = ' ';
            naProzentSVErsparnisZwMidijob_Paragraph100.ReadOnly = true;
            naProzentSVErsparnisZwMidijob_Paragraph100.Size = new System.Drawing.Size(96, 22);
            naProzentSVErsparnisZwMidijob_Paragraph100.TabIndex = 322;
            naProzentSVErsparnisZwMidijob_Paragraph100.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naProzentSVErsparnisZwMidijob_Paragraph100.TabStop = false;
            naProzentSVErsparnisZwMidijob_Paragraph100.Visible = false;
            // 
            // neAnzahlMA_VerdienstZwMidijob_Paragraph100
            // 
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.Appearance = appearance34;
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.AutoSize = false;
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.Location = new System.Drawing.Point(362, 119);
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.Name = "neAnzahlMA_VerdienstZwMidijob_Paragraph100";
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.PromptChar = ' ';
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.Size = new System.Drawing.Size(100, 22);
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.TabIndex = 321;
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.Visible = false;
            neAnzahlMA_VerdienstZwMidijob_Paragraph100.Validated += new System.EventHandler(this.neAnzahlMA_VerdienstZwMidijob_Paragraph100_Validated);
            // 
            // infoDurchschnittsgehaltZwMidijob_Paragraph100
            // 
            appearance132.BackColor = System.Drawing.Color.Red;
            appearance132.ForeColor = System.Drawing.Color.Red;
            infoDurchschnittsgehaltZwMidijob_Paragraph100.Appearance = appearance132;
            infoDurchschnittsgehaltZwMidijob_Paragraph100.BackColorInternal = System.Drawing.Color.Red;
            infoDurchschnittsgehaltZwMidijob_Paragraph100.ForeColor = System.Drawing.Color.Red;
            infoDurchschnittsgehaltZwMidijob_Paragraph100.Location = new System.Drawing.Point(334, 119);
            infoDurchschnittsgehaltZwMidijob_Paragraph100.Name = "infoDurchschnittsgehaltZwMidijob_Paragraph100";
            infoDurchschnittsgehaltZwMidijob_Paragraph100.Size = new System.Drawing.Size(22, 22);
            infoDurchschnittsgehaltZwMidijob_Paragraph100.TabIndex = 320;
            infoDurchschnittsgehaltZwMidijob_Paragraph100.TabStop = false;
            infoDurchschnittsgehaltZwMidijob_Paragraph100.Tag = "infoButton";
            infoDurchschnittsgehaltZwMidijob_Paragraph100.Text = "infoButton1";
            infoDurchschnittsgehaltZwMidijob_Paragraph100.Visible = false;
            infoDurchschnittsgehaltZwMidijob_Paragraph100.Click += new System.EventHandler(this.infoDurchschnittsgehaltZwMidijob_Paragraph100_Click);
            // 
            // lblDurchschnittsgehaltZwMidijob_Paragraph100
            // 
            lblDurchschnittsgehaltZwMidijob_Paragraph100.Location = new System.Drawing.Point(34, 124);
            lblDurchschnittsgehaltZwMidijob_Paragraph100.Name = "lblDurchschnittsgehaltZwMidijob_Paragraph100";
            lblDurchschnittsgehaltZwMidijob_Paragraph100.Size = new System.Drawing.Size(307, 22);
            lblDurchschnittsgehaltZwMidijob_Paragraph100.TabIndex = 319;
            lblDurchschnittsgehaltZwMidijob_Paragraph100.Text = "lblDurchschnittsgehaltZwMidijob_Paragraph100";
            lblDurchschnittsgehaltZwMidijob_Paragraph100.Visible = false;
            // 
            // Daten
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            Controls.Add(ultraGroupBox1);
            Controls.Add(grpBedarfsdeckung);
            Controls.Add(grpInfoKeinProduktAusgewaehlt);
            Name = "Daten";
            Size = new System.Drawing.Size(825, 566);
            ((System.ComponentModel.ISupportInitialize)grpInfoKeinProduktAusgewaehlt).EndInit();
            grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            grpInfoKeinProduktAusgewaehlt.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)grpBedarfsdeckung).EndInit();
            grpBedarfsdeckung.ResumeLayout(false);
            grpBedarfsdeckung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)neUnternehmenssteuersatz).EndInit();
            ((System.ComponentModel.ISupportInitialize)cbBundesland).EndInit();
            ((System.ComponentModel.ISupportInitialize)bindingBundesland).EndInit();
            ((System.ComponentModel.ISupportInitialize)txtName).EndInit();
            ((System.ComponentModel.ISupportInitialize)naProzentSVErsparnisZwParagraph100_BBGKV).EndInit();
            ((System.ComponentModel.ISupportInitialize)naProzentSVErsparnisZwischenBBGKV_BBGRV).EndInit();
            ((System.ComponentModel.ISupportInitialize)naProzentSVErsparnisUeberBBGKV_BBGRV).EndInit();
            ((System.ComponentModel.ISupportInitialize)chkGewaehrungZuschuss_VerdienstZwParagraph100_BBGKV).EndInit();
            ((System.ComponentModel.ISupportInitialize)chkGewaehrungZuschuss_VerdienstZwischenBBGKV_BBGRV).EndInit();
            ((System.ComponentModel.ISupportInitialize)chkGewaehrungZuschuss_VerdienstUeber_BBGRV).EndInit();
            ((System.ComponentModel.ISupportInitialize)neAnzahlMA_VerdienstZwParagraph100_BBGKV).EndInit();
            ((System.ComponentModel.ISupportInitialize)neAnzahlMA_VerdienstZwischenBBGKV_BBGRV).EndInit();
            ((System.ComponentModel.ISupportInitialize)neAnzahlMA_VerdienstUeber_BBGRV).EndInit();
            ((System.ComponentModel.ISupportInitialize)ultraGroupBox1).EndInit();
            ultraGroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)chkGewaehrungZuschuss_VerdienstZwMidijob_Paragraph100).EndInit();
            ((System.ComponentModel.ISupportInitialize)naProzentSVErsparnisZwMidijob_Paragraph100).EndInit();
            ((System.ComponentModel.ISupportInitialize)neAnzahlMA_VerdienstZwMidijob_Paragraph100).EndInit();
            ResumeLayout(false);
        }
        #endregion
    }
}
