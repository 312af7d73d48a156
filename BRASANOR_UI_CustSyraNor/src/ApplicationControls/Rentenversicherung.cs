/*
 * Edits and shows the pension insurance part of the customer's scenario and checks whether its
 * payout after tax covers the loan amount. DataUpdated reads the pension object into the tariff,
 * payment, growth and fund controls. It also shows the required premium per payment period and the
 * credit, tax and payout figures, and it picks a red or black message. The change handlers write
 * each user choice straight back into the scenario. The shared updating flag silences them while
 * code itself sets control values. The scenario field is assigned only in DataUpdated, so the
 * handlers and validateControl rely on it having run first.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using BRASANOR_UI_CustSyraNor.ApplicationFrames;
using EvnoTo.Common;
using EvnoTo.INVEST.Model.Types.Enums;

namespace BRASANOR_UI_CustSyraNor.ApplicationControls
{
    using Common_Base.Application;
    using Common_Base.Enums;

    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Util;

    using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;

    using Infragistics.Win.UltraWinEditors;

    using Tool_Core.BRASANOR.Types.Enums;

    public class Rentenversicherung : Common_UI.ApplicationImplementation.Base.UIBasis
    {
        /// <summary>
        /// Cached by DataUpdated and read by every change handler and by validateControl. It is
        /// null until the first refresh.
        /// </summary>
        BRASANORSzenarioSyraNor szenario;
        /// <summary>
        /// Set while code fills controls, so the change handlers return without writing back. It
        /// also stops DataUpdated from running inside itself.
        /// </summary>
        private bool updating = false;

        /// <summary>
        /// True until the first DataUpdated call, which resets the calculation status once per
        /// control instance.
        /// </summary>
        bool firststart = true;

        private UltraGroupBox grpAngabenZurRentenversicherung;
        protected UltraLabel lblBerufsgruppeVI;
        protected UltraLabel label1;
        private UltraGroupBox grpBeitragsermittlung;
        protected UltraLabel lblNoetigerBeitrag;
        private UltraGroupBox grpKapitalauszahlungNachSteuer;
        private UltraPanel panel1;
        protected UltraLabel label3;
        protected UltraLabel label2;
        protected UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput neAbzueglichSteuer;
        private Common_UI.Components.Input.CurrencyInput neMoeglichesGesamtguthaben;
        public Common_UI.ButtonControls.DetailButton btnDetailSteuerlastBeiKapitalauszahlung;
        protected UltraLabel lblKapitalauszahlung;
        private Common_UI.Components.Input.CurrencyInput neBeitragPerAnno;
        private Common_UI.Components.Input.CurrencyInput neKapitalabfindung;
        private UltraComboEditor cbWertentwicklung;
        private Common_UI.ButtonControls.InfoButton infoButton1;
        private UltraLabel label5;
        private BindingSource bindingZahlungsweise;
        private BindingSource bindingTarif;
        private UltraComboEditor cmbTarif;
        private UltraComboEditor cmbZahlungsweise;
        private UltraPanel pnlFreierFond;
        private UltraComboEditor ddlFreierFond;
        private UltraLabel ultraLabel1;
        private IContainer components = null;

        #region Custom Initialisation

        public Rentenversicherung()
            : base()
        {
            // Creates the controls and wires the ValueChanged handlers, so it must run before the
            // lists are filled below.
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
            // Fills the tariff and payment lists with the handlers muted.
            customInitialisation();
            // The fund list is bound after the other setup, and its handler ignores changes until
            // a scenario is loaded because updating or a null value returns early. Binding may
            // select the first fund at once, so updating is set around it.
            updating = true;
            // Wraps the funds that ValberelFund.getFunds returns for the pension product. Each
            // entry is read through its Key and Value properties, and the Key becomes the stored
            // fund code.
            this.ddlFreierFond.DataSource = new BindingSource(ValberelFund.getFunds(Produktauswahl.Rentenversicherung), null);
            this.ddlFreierFond.ValueMember = "Key";
            this.ddlFreierFond.DisplayMember = "Value";
            updating = false;
        }

        private void customInitialisation()
        {
            // The first-entry selections below would fire the change handlers. The flag keeps them
            // from writing into a scenario that is not loaded yet.
            updating = true;
            initCmbTarif();
            initCmbZahlungsweise();
            updating = false;
            // The image is looked up in the resources by file name.
            infoButton1.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("ReportWithChart16.png");
        }

        /// <summary>
        /// Being virtual, this can be replaced by a derived control. It fills bindingTarif, the
        /// data source of cmbTarif, with pairs of a Tarif value and its display text.
        /// </summary>
        protected virtual void initCmbTarif()
        {
            foreach (var keyValuePair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Tarif)))
            {
                // Because the designer sets ValueMember to Key, cmbTarif.Value returns the enum
                // value itself, which the handler later casts to Tarif.
                bindingTarif.Add(keyValuePair);
            }
            // This selects the first tariff so the combo never starts empty. The real value is set
            // later by DataUpdated.
            cmbTarif.SelectedIndex = 0;
        }

        /// <summary>
        /// Virtual in the same way as initCmbTarif, and it fills the payment list from the
        /// Zahlungsweise values.
        /// </summary>
        protected virtual void initCmbZahlungsweise()
        {
            foreach (var keyValuePair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Zahlungsweise)))
            {
                bindingZahlungsweise.Add(keyValuePair);
            }
            // Starts on the first payment mode until DataUpdated selects the stored one.
            cmbZahlungsweise.SelectedIndex = 0;
        }

        #endregion

        /// <summary>
        /// Refreshes every control from the scenario. The updating flag is set first because
        /// assigning control values fires the ValueChanged handlers, and they would otherwise write
        /// those values straight back into the scenario.
        /// </summary>
        public override void DataUpdated()
        {
            if (updating)
            {
                return;
            }

            updating = true;
            // The cast throws if the scenario is of another type. The result is kept in the field
            // for the handlers and for validation.
            szenario = (BRASANORSzenarioSyraNor)Kunde.getSzenario();
            // Every value shown below is read from this pension object.
            var rente = szenario.getRentenversicherungCL();
            // On the first refresh only, the pension part is reset to the Initial status and
            // marked dirty, so its figures are recalculated before they are first shown.
            if (firststart)
            {
                rente.setBerechnungsStatus(Tool_Core.BRASANOR.Model.SzenarioDaten.Rentenversicherung.StatusBerechnung.Initial);
                rente.setDirty(true);
                firststart = false;
            }

            // The tariff is read once and drives the fund panel, the growth list and the message
            // rules below.
            var tarif = rente.getTarif();
            // The fund choice applies only to the free-fund tariff.
            this.pnlFreierFond.Visible = tarif == Tarif.Freier_Fonds;
            // This fires cmbTarif_SelectedIndexChanged, which returns at once because updating is
            // already true.
            cmbTarif.Value = tarif;

            // The growth options depend on the tariff, so the list is rebuilt on every refresh
            // before the stored value is selected.
            cbWertentwicklung.Items.Clear();
            if (tarif == Tarif.KlassikRente)
            {
                // List texts for the classic tariff. The texts themselves are the values, and the
                // growth handler parses them back.
                cbWertentwicklung.Items.AddRange(new ValueListItem[]{
                    new ValueListItem("1 %"),
                    new ValueListItem("3 %"),
                    new ValueListItem("4,5 %"),
                    new ValueListItem("6 %")
                    });
            }
            else
            {
                // List texts for every other tariff.
                cbWertentwicklung.Items.AddRange(new ValueListItem[]{
                    new ValueListItem("1 %"),
                    new ValueListItem("4 %"),
                    new ValueListItem("6 %"),
                    new ValueListItem("8 %")
                });
            }
            // The "0.# %" format multiplies by 100, so a stored 0.045 becomes "4,5 %" under a
            // German culture, matching the list texts.
            cbWertentwicklung.Value = rente.getWertentwicklung().ToString("0.# %");
            // If the stored growth gives no value here, the screen falls back to 6 %, the one
            // option both tariff lists share.
            if (cbWertentwicklung.Value == null)
            {
                cbWertentwicklung.Value = "6 %";
            }

            // The stored payment mode also decides the premium label and the divisor in the switch
            // below.
            cmbZahlungsweise.Value = rente.getZahlungsweise();

            // By their labels the three amounts read as total credit, minus the tax, equals the
            // payout after tax. Each one comes straight from the pension object and is not
            // computed here.
            neMoeglichesGesamtguthaben.Value = rente.getNoetigeAblaufleistungVersicherung();
            neKapitalabfindung.Value = rente.getAblaufleistungNachSteuern();
            neAbzueglichSteuer.Value = rente.getSteuerHoeheVersicherung();

            // The premium is held as a yearly amount and split per payment period. For example,
            // 2,400 a year shows 600 quarterly or 200 monthly. A single premium and a yearly
            // premium both show the yearly figure unchanged.
            switch (rente.getZahlungsweise())
            {
                // A single premium shows the whole required amount under its own label.
                case Zahlungsweise.Einmalbeitrag:
                    lblNoetigerBeitrag.Text = "nötiger Einmalbeitrag";
                    neBeitragPerAnno.Value = rente.getNoetigeBeitraegeJahrVersicherung();
                    break;
                case Zahlungsweise.Halbjaehrlich:
                    lblNoetigerBeitrag.Text = "nötiger halbjährlicher Beitrag";
                    neBeitragPerAnno.Value = rente.getNoetigeBeitraegeJahrVersicherung() / 2;
                    break;
                case Zahlungsweise.Jaehrlich:
                    lblNoetigerBeitrag.Text = "nötiger jährlicher Beitrag";
                    neBeitragPerAnno.Value = rente.getNoetigeBeitraegeJahrVersicherung();
                    break;
                case Zahlungsweise.Quartal:
                    lblNoetigerBeitrag.Text = "nötiger vierteljährlicher Beitrag";
                    neBeitragPerAnno.Value = rente.getNoetigeBeitraegeJahrVersicherung() / 4;
                    break;
                case Zahlungsweise.Monatlich:
                    lblNoetigerBeitrag.Text = "nötiger monatlicher Beitrag";
                    neBeitragPerAnno.Value = rente.getNoetigeBeitraegeJahrVersicherung() / 12;
                    break;
            }
            string bemerkung = "";
            Color farbe = Color.Red;

            // The classic tariff checks age and term limits first. The first rule that fails
            // decides the message, and only a fully passing case is shown in black.
            if (tarif == Tarif.KlassikRente)
            {
                // The age is compared as a whole number, so a customer aged exactly 27 passes this
                // rule.
                if (Kunde.Interessent.getAlter() < 27)
                {
                    bemerkung = "Kunde ist jünger als 27";
                }
                else if (szenario.getDarlehensangaben().getLaufzeit() > 35)
                {
                    // Reached when the loan term is over 35 years. A term of exactly 35 passes.
                    bemerkung = "Maximale Aufschubdauer 35 Jahre";
                }
                else if (Kunde.getInteressent().getAlterExakt(DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), true, 3).addYears(szenario.getDarlehensangaben().getLaufzeit())) < 62)
                {
                    // The customer's exact age is taken at the insurance start, derived from the
                    // calculation date, plus the loan term in years. Below 62 fails.
                    bemerkung = "Mindestalter bei Auszahlung 62 Jahre";
                }
                else if (szenario.getDarlehensangaben().getDarlehensbetrag() * 0.99m > rente.getAblaufleistungNachSteuern())
                {
                    // Example: with a loan of 100,000 the lower bound is 99,000, so a payout after
                    // tax of 98,500 lands here.
                    bemerkung = "Aufgrund des Höchstbeitrages für dieses Produkt, kann mit der Kapitalauszahlung nach Steuer der Darlehensbetrag nicht vollständig getilgt werden. Es kann daher keine Empfehlung gegeben werden.";
                }
                else if (szenario.getDarlehensangaben().getDarlehensbetrag() * 1.01m < rente.getAblaufleistungNachSteuern())
                {
                    // With a loan of 100,000 the upper bound is 101,000, so a payout of 101,500
                    // lands here.
                    bemerkung = "Aufgrund des Mindestbeitrages für dieses Produkt, könnte mit der Kapitalauszahlung nach Steuer der Darlehensbetrag mehr als vollständig getilgt werden. Bedingt durch diese Mehrauszahlung kann keine Empfehlung gegeben werden.";
                }
                else
                {
                    // A payout from 99,000 to 101,000 on a 100,000 loan passes, because both
                    // bounds are inclusive.
                    bemerkung = "Mit der Kapitalauszahlung nach Steuer kann der Darlehensbetrag getilgt werden.";
                    farbe = Color.Black;
                }
            }
            else
            {
                // Other tariffs skip the age and term limits and apply only the ±1 % band.
                if (szenario.getDarlehensangaben().getDarlehensbetrag() * 0.99m > rente.getAblaufleistungNachSteuern())
                {
                    // The same lower bound as for the classic tariff, without the age and term
                    // checks.
                    bemerkung = "Aufgrund des Höchstbeitrages für dieses Produkt, kann mit der Kapitalauszahlung nach Steuer der Darlehensbetrag nicht vollständig getilgt werden. Es kann daher keine Empfehlung gegeben werden.";
                }
                else if (szenario.getDarlehensangaben().getDarlehensbetrag() * 1.01m < rente.getAblaufleistungNachSteuern())
                {
                    bemerkung = "Aufgrund des Mindestbeitrages für dieses Produkt, könnte mit der Kapitalauszahlung nach Steuer der Darlehensbetrag mehr als vollständig getilgt werden. Bedingt durch diese Mehrauszahlung kann keine Empfehlung gegeben werden.";
                }
                else
                {
                    // The only branch for these tariffs that turns the message black.
                    bemerkung = "Mit der Kapitalauszahlung nach Steuer kann der Darlehensbetrag getilgt werden.";
                    farbe = Color.Black;
                }
            }
            // The fund code is set after the flag is raised, so selecting it does not trigger a
            // write back to the scenario.
            this.ddlFreierFond.Value = rente.getFendeDorsCode();
            // The label keeps the text and colour until the next DataUpdated, because the handlers
            // do not update it.
            lblKapitalauszahlung.Text = bemerkung;
            lblKapitalauszahlung.ForeColor = farbe;

            // Resets the cursor in case a handler left the wait cursor on.
            this.Cursor = Cursors.Default;
            checkValidation();
            // The flag is cleared last, so that user changes made after this point reach the
            // scenario again.
            updating = false;
        }

        private void btnDetailSteuerlastBeiKapitalauszahlung_Click(object sender, EventArgs e)
        {
            // The dialog is created without data from this control, and ShowDialog blocks until it
            // is closed.
            SteuerlastBeiKapitalauszahlung skb = new SteuerlastBeiKapitalauszahlung();
            skb.ShowDialog();
        }

        /// <summary>
        /// This uses the scenario stored by DataUpdated. A failed calculation status is invalid on
        /// its own. Otherwise the result uses the same ±1 % band as the message, but not the
        /// classic tariff's age and term rules.
        /// </summary>
        public override Common_UI.ApplicationImplementation.Base.ValidationErgebnis validateControl()
        {
            // The error message stays empty in every branch, and only the valid flag differs.
            Common_UI.ApplicationImplementation.Base.ValidationErgebnis result = new Common_UI.ApplicationImplementation.Base.ValidationErgebnis();
            result.setErrorMessage(string.Empty);
            var ren = szenario.getRentenversicherungCL();
            // Any of these three statuses makes the result invalid. Every other status, Initial
            // included, goes on to the amount check.
            if (ren.getBerechnungsStatus() == Tool_Core.BRASANOR.Model.SzenarioDaten.Rentenversicherung.StatusBerechnung.LoesungImpossible ||
                ren.getBerechnungsStatus() == Tool_Core.BRASANOR.Model.SzenarioDaten.Rentenversicherung.StatusBerechnung.ErrorPrivateCosts ||
                ren.getBerechnungsStatus() == Tool_Core.BRASANOR.Model.SzenarioDaten.Rentenversicherung.StatusBerechnung.ErrorBerechnung)
            {
                result.setIsValid(false);
            }
            else
            {
                // Example: a loan of 50,000 is valid for a payout after tax from 49,500 to 50,500
                // inclusive.
                if (szenario.getDarlehensangaben().getDarlehensbetrag() * 0.99m > ren.getAblaufleistungNachSteuern()
                || szenario.getDarlehensangaben().getDarlehensbetrag() * 1.01m < ren.getAblaufleistungNachSteuern())
                {
                    result.setIsValid(false);
                }
                else
                {
                    result.setIsValid(true);
                }
            }
            return result;
        }

        /// <summary>
        /// Wired to cmbTarif.ValueChanged. The tariff is written at once, but the growth list and
        /// the message change only on the next DataUpdated.
        /// </summary>
        private void cmbTarif_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A null value occurs while the list is being bound or cleared, and casting it to
            // Tarif would throw.
            if (updating || cmbTarif.Value == null)
            {
                return;
            }
            // The wait cursor is shown only while the setter runs.
            this.Cursor = Cursors.WaitCursor;
            Tarif tarif = (Tarif)cmbTarif.Value;
            szenario.getRentenversicherungCL().setTarif(tarif);
            this.Cursor = Cursors.Default;

            // The fund panel is shown only for the free-fund tariff, in the same way DataUpdated
            // sets it.
            pnlFreierFond.Visible = (tarif == Tarif.Freier_Fonds);
        }

        /// <summary>
        /// Wired to cmbZahlungsweise.ValueChanged. The premium figure and its label change only on
        /// the next DataUpdated.
        /// </summary>
        private void cmbZahlungsweise_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating || cmbZahlungsweise.Value == null)
            {
                return;
            }
            this.Cursor = Cursors.WaitCursor;
            // The cast works because Value holds the Key of the bound pair, which is a
            // Zahlungsweise value.
            szenario.getRentenversicherungCL().setZahlungsweise((Zahlungsweise)cmbZahlungsweise.Value);
            this.Cursor = Cursors.Default;
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // Opens the info box for the assumed growth through the base class.
            openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info Wertentwicklung");
        }

        /// <summary>
        /// Wired to cbWertentwicklung.ValueChanged. Rebuilding the list in DataUpdated also fires
        /// it, but updating is true then.
        /// </summary>
        private void cbWeretentwicklung_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            // The growth is written to the scenario as a fraction, not as a percentage.
            szenario.getRentenversicherungCL().setWertentwicklung(ConvertToDecimal(cbWertentwicklung.Value.ToString()));
        }

        /// <summary>
        /// This turns a list text such as "4,5 %" into a fraction (0.045). Parsing follows the
        /// current culture. If parsing fails, TryParse leaves 0, so the growth becomes 0.
        /// </summary>
        private decimal ConvertToDecimal(string s)
        {
            decimal result;
            // Removing the percent sign from "4,5 %" leaves "4,5 ", and the trailing space is
            // accepted by the default number style.
            decimal.TryParse(s.Replace("%", string.Empty), out result);
            // For example, a parsed 4.5 becomes 0.045, the fraction form that DataUpdated formats
            // back to "4,5 %".
            return result / 100;
        }

        /// <summary>
        /// Wired to ddlFreierFond.ValueChanged. It stores the fund's Key as a string code.
        /// </summary>
        private void ddlFreierFond_ValueChanged(object sender, EventArgs e)
        {
            if (updating || ddlFreierFond.Value==null)
            {
                return;
            }
            this.Cursor = Cursors.WaitCursor;
            // This is the same code that DataUpdated later selects through getFendeDorsCode.
            szenario.getRentenversicherungCL().setFendeDorsCode((ddlFreierFond.Value.ToString()));
            this.Cursor = Cursors.Default;
        }

        protected override void Dispose(bool disposing)
        {
            // The container holds the two BindingSources created in InitializeComponent, and it is
            // released only on an explicit Dispose call.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Lays out the three groups and binds cmbTarif and cmbZahlungsweise to their
        /// BindingSources through the Key and Value members. It also attaches the click handlers
        /// and the ValueChanged handlers that write back to the scenario.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.grpAngabenZurRentenversicherung = new UltraGroupBox();
            this.cbWertentwicklung = new UltraComboEditor();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label5 = new UltraLabel();
            this.label1 = new UltraLabel();
            this.cmbZahlungsweise = new UltraComboEditor();
            this.bindingZahlungsweise = new BindingSource(this.components);
            this.lblBerufsgruppeVI = new UltraLabel();
            this.cmbTarif = new UltraComboEditor();
            this.bindingTarif = new BindingSource(this.components);
            this.grpBeitragsermittlung = new UltraGroupBox();
            this.neBeitragPerAnno = new Common_UI.Components.Input.CurrencyInput();
            this.lblNoetigerBeitrag = new UltraLabel();
            this.grpKapitalauszahlungNachSteuer = new UltraGroupBox();
            this.neKapitalabfindung = new Common_UI.Components.Input.CurrencyInput();
            this.lblKapitalauszahlung = new UltraLabel();
            this.btnDetailSteuerlastBeiKapitalauszahlung = new Common_UI.ButtonControls.DetailButton();
            this.label4 = new UltraLabel();
            this.neAbzueglichSteuer = new Common_UI.Components.Input.CurrencyInput();
            this.neMoeglichesGesamtguthaben = new Common_UI.Components.Input.CurrencyInput();
            this.panel1 = new UltraPanel();
            this.label3 = new UltraLabel();
            this.label2 = new UltraLabel();
            this.pnlFreierFond = new UltraPanel();
            this.ddlFreierFond = new UltraComboEditor();
            this.ultraLabel1 = new UltraLabel();
            ((ISupportInitialize)(this.grpAngabenZurRentenversicherung)).BeginInit();
            this.grpAngabenZurRentenversicherung.SuspendLayout();
            ((ISupportInitialize)(this.cbWertentwicklung)).BeginInit();
            ((ISupportInitialize)(this.cmbZahlungsweise)).BeginInit();
            ((ISupportInitialize)(this.bindingZahlungsweise)).BeginInit();
            ((ISupportInitialize)(this.cmbTarif)).BeginInit();
            ((ISupportInitialize)(this.bindingTarif)).BeginInit();
            ((ISupportInitialize)(this.grpBeitragsermittlung)).BeginInit();
            this.grpBeitragsermittlung.SuspendLayout();
            ((ISupportInitialize)(this.neBeitragPerAnno)).BeginInit();
            ((ISupportInitialize)(this.grpKapitalauszahlungNachSteuer)).BeginInit();
            this.grpKapitalauszahlungNachSteuer.SuspendLayout();
            ((ISupportInitialize)(this.neKapitalabfindung)).BeginInit();
            ((ISupportInitialize)(this.neAbzueglichSteuer)).BeginInit();
            ((ISupportInitialize)(this.neMoeglichesGesamtguthaben)).BeginInit();
            this.panel1.SuspendLayout();
            this.pnlFreierFond.ClientArea.SuspendLayout();
            this.pnlFreierFond.SuspendLayout();
            ((ISupportInitialize)(this.ddlFreierFond)).BeginInit();
            this.SuspendLayout();
            // 
            // grpAngabenZurRentenversicherung
            // 
            this.grpAngabenZurRentenversicherung.Controls.Add(this.pnlFreierFond);
            this.grpAngabenZurRentenversicherung.Controls.Add(this.cbWertentwicklung);
            this.grpAngabenZurRentenversicherung.Controls.Add(this.infoButton1);
            this.grpAngabenZurRentenversicherung.Controls.Add(this.label5);
            this.grpAngabenZurRentenversicherung.Controls.Add(this.label1);
            this.grpAngabenZurRentenversicherung.Controls.Add(this.cmbZahlungsweise);
            this.grpAngabenZurRentenversicherung.Controls.Add(this.lblBerufsgruppeVI);
            this.grpAngabenZurRentenversicherung.Controls.Add(this.cmbTarif);
            this.grpAngabenZurRentenversicherung.Location = new Point(9, 14);
            this.grpAngabenZurRentenversicherung.Name = "grpAngabenZurRentenversicherung";
            this.grpAngabenZurRentenversicherung.Size = new Size(432, 142);
            this.grpAngabenZurRentenversicherung.TabIndex = 0;
            this.grpAngabenZurRentenversicherung.Text = "Angaben zur Rentenversicherung";
            // 
            // cbWertentwicklung
            // 
            this.cbWertentwicklung.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.cbWertentwicklung.DisplayMember = "Value";
            this.cbWertentwicklung.DropDownStyle = DropDownStyle.DropDownList;
            this.cbWertentwicklung.Location = new Point(288, 48);
            this.cbWertentwicklung.Name = "cbWertentwicklung";
            this.cbWertentwicklung.Size = new Size(137, 21);
            this.cbWertentwicklung.TabIndex = 2;
            this.cbWertentwicklung.ValueMember = "Key";
            this.cbWertentwicklung.ValueChanged += new EventHandler(this.cbWeretentwicklung_SelectedIndexChanged);
            // 
            // infoButton1
            // 
            this.infoButton1.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance1.BackColor = Color.Red;
            appearance1.ForeColor = Color.Red;
            this.infoButton1.Appearance = appearance1;
            this.infoButton1.BackColorInternal = Color.Red;
            this.infoButton1.ForeColor = Color.Red;
            this.infoButton1.Location = new Point(264, 48);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new Size(22, 22);
            this.infoButton1.TabIndex = 317;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Text = "infoButton1";
            this.infoButton1.Click += new EventHandler(this.infoButton1_Click);
            // 
            // label5
            // 
            this.label5.Location = new Point(6, 49);
            this.label5.Name = "label5";
            this.label5.Size = new Size(250, 23);
            this.label5.TabIndex = 318;
            this.label5.Text = "angenommene Wertentwicklung";
            // 
            // label1
            // 
            this.label1.Location = new Point(6, 80);
            this.label1.Name = "label1";
            this.label1.Size = new Size(119, 23);
            this.label1.TabIndex = 12;
            this.label1.Text = "Beitragsvariante";
            // 
            // cmbZahlungsweise
            // 
            this.cmbZahlungsweise.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.cmbZahlungsweise.DataSource = this.bindingZahlungsweise;
            this.cmbZahlungsweise.DisplayMember = "Value";
            this.cmbZahlungsweise.DropDownListWidth = 184;
            this.cmbZahlungsweise.DropDownStyle = DropDownStyle.DropDownList;
            this.cmbZahlungsweise.Location = new Point(226, 82);
            this.cmbZahlungsweise.Name = "cmbZahlungsweise";
            this.cmbZahlungsweise.Size = new Size(199, 21);
            this.cmbZahlungsweise.TabIndex = 3;
            this.cmbZahlungsweise.ValueMember = "Key";
            this.cmbZahlungsweise.ValueChanged += new EventHandler(this.cmbZahlungsweise_SelectedIndexChanged);
            // 
            // bindingZahlungsweise
            // 
            this.bindingZahlungsweise.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<Enum, string>);
            // 
            // lblBerufsgruppeVI
            // 
            this.lblBerufsgruppeVI.Location = new Point(6, 20);
            this.lblBerufsgruppeVI.Name = "lblBerufsgruppeVI";
            this.lblBerufsgruppeVI.Size = new Size(87, 23);
            this.lblBerufsgruppeVI.TabIndex = 10;
            this.lblBerufsgruppeVI.Text = "Produkt";
            // 
            // cmbTarif
            // 
            this.cmbTarif.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.cmbTarif.DataSource = this.bindingTarif;
            this.cmbTarif.DisplayMember = "Value";
            this.cmbTarif.DropDownListWidth = 326;
            this.cmbTarif.DropDownStyle = DropDownStyle.DropDownList;
            this.cmbTarif.Location = new Point(99, 18);
            this.cmbTarif.Name = "cmbTarif";
            this.cmbTarif.Size = new Size(326, 21);
            this.cmbTarif.TabIndex = 1;
            this.cmbTarif.ValueMember = "Key";
            this.cmbTarif.ValueChanged += new EventHandler(this.cmbTarif_SelectedIndexChanged);
            // 
            // bindingTarif
            // 
            this.bindingTarif.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<Enum, string>);
            // 
            // grpBeitragsermittlung
            // 
            this.grpBeitragsermittlung.Controls.Add(this.neBeitragPerAnno);
            this.grpBeitragsermittlung.Controls.Add(this.lblNoetigerBeitrag);
            this.grpBeitragsermittlung.Location = new Point(9, 162);
            this.grpBeitragsermittlung.Name = "grpBeitragsermittlung";
            this.grpBeitragsermittlung.Size = new Size(432, 52);
            this.grpBeitragsermittlung.TabIndex = 1;
            this.grpBeitragsermittlung.Text = "Beitragsermittlung";
            // 
            // neBeitragPerAnno
            // 
            this.neBeitragPerAnno.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance2.TextTrimming = TextTrimming.None;
            this.neBeitragPerAnno.Appearance = appearance2;
            this.neBeitragPerAnno.AutoSize = false;
            this.neBeitragPerAnno.Location = new Point(299, 18);
            this.neBeitragPerAnno.Name = "neBeitragPerAnno";
            this.neBeitragPerAnno.PromptChar = ' ';
            this.neBeitragPerAnno.ReadOnly = true;
            this.neBeitragPerAnno.Size = new Size(124, 22);
            this.neBeitragPerAnno.TabIndex = 5;
            this.neBeitragPerAnno.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neBeitragPerAnno.TabStop = false;
            // 
            // lblNoetigerBeitrag
            // 
            this.lblNoetigerBeitrag.Location = new Point(6, 16);
            this.lblNoetigerBeitrag.Name = "lblNoetigerBeitrag";
            this.lblNoetigerBeitrag.Size = new Size(197, 23);
            this.lblNoetigerBeitrag.TabIndex = 14;
            this.lblNoetigerBeitrag.Text = "nötiger {0}";
            // 
            // grpKapitalauszahlungNachSteuer
            // 
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.neKapitalabfindung);
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.lblKapitalauszahlung);
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.btnDetailSteuerlastBeiKapitalauszahlung);
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.label4);
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.neAbzueglichSteuer);
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.neMoeglichesGesamtguthaben);
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.panel1);
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.label3);
            this.grpKapitalauszahlungNachSteuer.Controls.Add(this.label2);
            this.grpKapitalauszahlungNachSteuer.Location = new Point(9, 220);
            this.grpKapitalauszahlungNachSteuer.Name = "grpKapitalauszahlungNachSteuer";
            this.grpKapitalauszahlungNachSteuer.Size = new Size(432, 170);
            this.grpKapitalauszahlungNachSteuer.TabIndex = 2;
            this.grpKapitalauszahlungNachSteuer.Text = "Kapitalauszahlung nach Steuer";
            // 
            // neKapitalabfindung
            // 
            this.neKapitalabfindung.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance3.TextTrimming = TextTrimming.None;
            this.neKapitalabfindung.Appearance = appearance3;
            this.neKapitalabfindung.AutoSize = false;
            this.neKapitalabfindung.Location = new Point(299, 75);
            this.neKapitalabfindung.Name = "neKapitalabfindung";
            this.neKapitalabfindung.PromptChar = ' ';
            this.neKapitalabfindung.ReadOnly = true;
            this.neKapitalabfindung.Size = new Size(124, 22);
            this.neKapitalabfindung.TabIndex = 6;
            this.neKapitalabfindung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neKapitalabfindung.TabStop = false;
            // 
            // lblKapitalauszahlung
            // 
            this.lblKapitalauszahlung.Location = new Point(5, 98);
            this.lblKapitalauszahlung.Name = "lblKapitalauszahlung";
            this.lblKapitalauszahlung.Size = new Size(386, 66);
            this.lblKapitalauszahlung.TabIndex = 296;
            this.lblKapitalauszahlung.Text = "Mit der Kapitalauszahlung nach Steuer kann der Darlehensbetrag\r\nin Höhe von {0} getilgt werden.";
            // 
            // btnDetailSteuerlastBeiKapitalauszahlung
            // 
            this.btnDetailSteuerlastBeiKapitalauszahlung.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance4.BackColor = Color.Green;
            appearance4.ForeColor = Color.Green;
            this.btnDetailSteuerlastBeiKapitalauszahlung.Appearance = appearance4;
            this.btnDetailSteuerlastBeiKapitalauszahlung.BackColorInternal = Color.Green;
            this.btnDetailSteuerlastBeiKapitalauszahlung.ForeColor = Color.Green;
            this.btnDetailSteuerlastBeiKapitalauszahlung.Location = new Point(269, 39);
            this.btnDetailSteuerlastBeiKapitalauszahlung.Name = "btnDetailSteuerlastBeiKapitalauszahlung";
            this.btnDetailSteuerlastBeiKapitalauszahlung.Size = new Size(22, 22);
            this.btnDetailSteuerlastBeiKapitalauszahlung.TabIndex = 295;
            this.btnDetailSteuerlastBeiKapitalauszahlung.TabStop = false;
            this.btnDetailSteuerlastBeiKapitalauszahlung.Tag = "detailButton";
            this.btnDetailSteuerlastBeiKapitalauszahlung.Click += new EventHandler(this.btnDetailSteuerlastBeiKapitalauszahlung_Click);
            // 
            // label4
            // 
            this.label4.Location = new Point(6, 73);
            this.label4.Name = "label4";
            this.label4.Size = new Size(197, 23);
            this.label4.TabIndex = 19;
            this.label4.Text = "= Kapitalauszahlung nach Steuer";
            // 
            // neAbzueglichSteuer
            // 
            this.neAbzueglichSteuer.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance5.TextTrimming = TextTrimming.None;
            this.neAbzueglichSteuer.Appearance = appearance5;
            this.neAbzueglichSteuer.AutoSize = false;
            this.neAbzueglichSteuer.Location = new Point(299, 41);
            this.neAbzueglichSteuer.Name = "neAbzueglichSteuer";
            this.neAbzueglichSteuer.PromptChar = ' ';
            this.neAbzueglichSteuer.ReadOnly = true;
            this.neAbzueglichSteuer.Size = new Size(124, 22);
            this.neAbzueglichSteuer.TabIndex = 18;
            this.neAbzueglichSteuer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neAbzueglichSteuer.TabStop = false;
            // 
            // neMoeglichesGesamtguthaben
            // 
            this.neMoeglichesGesamtguthaben.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance6.TextTrimming = TextTrimming.None;
            this.neMoeglichesGesamtguthaben.Appearance = appearance6;
            this.neMoeglichesGesamtguthaben.AutoSize = false;
            this.neMoeglichesGesamtguthaben.Location = new Point(299, 18);
            this.neMoeglichesGesamtguthaben.Name = "neMoeglichesGesamtguthaben";
            this.neMoeglichesGesamtguthaben.PromptChar = ' ';
            this.neMoeglichesGesamtguthaben.ReadOnly = true;
            this.neMoeglichesGesamtguthaben.Size = new Size(124, 22);
            this.neMoeglichesGesamtguthaben.TabIndex = 17;
            this.neMoeglichesGesamtguthaben.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neMoeglichesGesamtguthaben.TabStop = false;
            // 
            // panel1
            // 
            this.panel1.BackColorInternal = Color.Black;
            this.panel1.Location = new Point(8, 69);
            this.panel1.Name = "panel1";
            this.panel1.Size = new Size(415, 1);
            this.panel1.TabIndex = 3;
            this.panel1.Tag = "ignore";
            // 
            // label3
            // 
            this.label3.Location = new Point(6, 39);
            this.label3.Name = "label3";
            this.label3.Size = new Size(197, 23);
            this.label3.TabIndex = 17;
            this.label3.Text = "abzgl. zu zahlende Steuer";
            // 
            // label2
            // 
            this.label2.Location = new Point(6, 16);
            this.label2.Name = "label2";
            this.label2.Size = new Size(197, 23);
            this.label2.TabIndex = 16;
            this.label2.Text = "mögliches Gesamtguthaben";
            // 
            // pnlFreierFond
            // 
            this.pnlFreierFond.ClientArea.Controls.Add(this.ddlFreierFond);
            this.pnlFreierFond.ClientArea.Controls.Add(this.ultraLabel1);
            this.pnlFreierFond.Location = new Point(3, 112);
            this.pnlFreierFond.Margin = new Padding(0, 0, 0, 4);
            this.pnlFreierFond.Name = "pnlFreierFond";
            this.pnlFreierFond.Size = new Size(426, 23);
            this.pnlFreierFond.TabIndex = 319;
            // 
            // ddlFreierFond
            // 
            this.ddlFreierFond.DropDownStyle = DropDownStyle.DropDownList;
            this.ddlFreierFond.Location = new Point(155, 0);
            this.ddlFreierFond.Name = "ddlFreierFond";
            this.ddlFreierFond.Size = new Size(267, 21);
            this.ddlFreierFond.TabIndex = 9;
            this.ddlFreierFond.ValueChanged += new EventHandler(this.ddlFreierFond_ValueChanged);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new Point(3, 0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new Size(253, 22);
            this.ultraLabel1.TabIndex = 3;
            this.ultraLabel1.Text = "Freier Fonds";
            // 
            // Rentenversicherung
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.grpKapitalauszahlungNachSteuer);
            this.Controls.Add(this.grpBeitragsermittlung);
            this.Controls.Add(this.grpAngabenZurRentenversicherung);
            this.Name = "Rentenversicherung";
            this.Size = new Size(519, 404);
            ((ISupportInitialize)(this.grpAngabenZurRentenversicherung)).EndInit();
            this.grpAngabenZurRentenversicherung.ResumeLayout(false);
            this.grpAngabenZurRentenversicherung.PerformLayout();
            ((ISupportInitialize)(this.cbWertentwicklung)).EndInit();
            ((ISupportInitialize)(this.cmbZahlungsweise)).EndInit();
            ((ISupportInitialize)(this.bindingZahlungsweise)).EndInit();
            ((ISupportInitialize)(this.cmbTarif)).EndInit();
            ((ISupportInitialize)(this.bindingTarif)).EndInit();
            ((ISupportInitialize)(this.grpBeitragsermittlung)).EndInit();
            this.grpBeitragsermittlung.ResumeLayout(false);
            ((ISupportInitialize)(this.neBeitragPerAnno)).EndInit();
            ((ISupportInitialize)(this.grpKapitalauszahlungNachSteuer)).EndInit();
            this.grpKapitalauszahlungNachSteuer.ResumeLayout(false);
            ((ISupportInitialize)(this.neKapitalabfindung)).EndInit();
            ((ISupportInitialize)(this.neAbzueglichSteuer)).EndInit();
            ((ISupportInitialize)(this.neMoeglichesGesamtguthaben)).EndInit();
            this.panel1.ResumeLayout(false);
            this.pnlFreierFond.ClientArea.ResumeLayout(false);
            this.pnlFreierFond.ClientArea.PerformLayout();
            this.pnlFreierFond.ResumeLayout(false);
            ((ISupportInitialize)(this.ddlFreierFond)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

    }
}
