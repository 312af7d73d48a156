/*
 * A Windows Forms income panel that extends the shared income control with a "Vorsorge-Ersparnis"
 * group and a product-selection button. On each data refresh it reads the customer's scenario,
 * runs the tax-saving service and shows the first yearly total as a monthly value. It shows or
 * fills partner data for married customers, and hides the savings group when the total is not
 * positive. The product button runs the service again and opens a modal ProduktAuswahl dialog
 * built from the scenario's pension channels.
 */
namespace Tool_UI.FenleBex.ApplicationControls
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using Infragistics.Win;
    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinEditors;

    public class Einkommen : Common_UI.ApplicationControls.Einkommen
    {
        // Fields
        protected Tool_Core.FenleBex.Model.SzenarioDaten.FenleBexSzenario szenario;
        private IContainer components;
        protected Common_UI.ButtonControls.DetailButton btnDetailVorsorgeersparnis;
        protected UltraButton btnProduktAuswahl;
        public UltraGroupBox grpVorsorgeersparnis;
        public UltraLabel label3;
        /// <summary>
        /// Read-only field that holds the yearly total divided by twelve.
        /// </summary>
        protected Common_UI.Components.Input.CurrencyInput neGesamtersparnisAktuellesJahr;
        protected UltraLabel lblSteuerentlastung;
        // Methods
        public Einkommen()
        {
            this.InitializeComponent();
            // Without an application context, the constructor stops after building the controls,
            // so the button image, visual style and key handler are left unset.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            this.btnProduktAuswahl.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Auswahl.png");
            base.setVisualStyle();
            base.registerKeyEventHandler(this);
        }

        public override void DataUpdated()
        {
            // The base flag mUpdating stops re-entry while a refresh is already running.
            if (this.mUpdating)
            {
                return;
            }
            this.mUpdating = true;
            // The cast assumes the customer's scenario is a FenleBexSzenario.
            this.szenario = (Tool_Core.FenleBex.Model.SzenarioDaten.FenleBexSzenario)base.Kunde.getSzenario();
           // Only this call passes true as the second argument; the click handler builds its input
           // without it.
           ZaldeNor.Steuerersparnis.Input.IInputSteuerersparnis input =
                new Common_Core.Model.Adapter.Steuerersparnis.Input.InputSteuerersparnis(base.Kunde, true);
           Common_Core.Model.Adapter.Steuerersparnis.SteuerersparnisService adapter =
               new Common_Core.Model.Adapter.Steuerersparnis.SteuerersparnisService(input);

           ZaldeNor.Steuerersparnis.Output.IOutputSteuerersparnis output = adapter.getOutputSteuerersparnis();
           // Only the first entry of the savings list is used, and as a yearly amount.
           decimal gesamtersparnis = output.getGesamtersparnis().get(0).getBetragswert();
            this.fillKundenDaten(gesamtersparnis);
            base.setBerechnenButtonKunde();
            // The partner panel is filled and its compute button set only for married customers;
            // otherwise it is just hidden.
            if (base.Kunde.isVerheiratet())
            {
                this.pnlPartner.Visible = true;
                base.fillPartnerDaten();
                base.setBerechnenButtonEhepartner();
            }
            else
            {
                this.pnlPartner.Visible = false;
            }
            // This runs after fillKundenDaten, so the monthly field is set even when the group
            // ends up hidden.
            this.hideGroupsVorsorgeersparnisNull(gesamtersparnis);
            base.checkValidation();
            // Marks that the first full refresh has finished; mUpdating is cleared last.
            this.mFirstStart = false;
            this.mUpdating = false;
        }

        protected override void fillKundenDaten(decimal gesamtersparnis)
        {
            // The base fill runs first, then the labels and the monthly field are set here.
            base.fillKundenDaten(gesamtersparnis);
            // The year comes from the application's calculation date, so the caption follows that
            // date and not the system clock.
            this.lblSteuerentlastung.Text = string.Format("Vorsorge-Ersparnis {0}", Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            this.grpVorsorgeersparnis.Text = string.Format("Vorsorge-Ersparnis {0} p.M.", Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            // The yearly total becomes a monthly amount, which matches the "p.M." group title; for
            // example, 2400 becomes 200.
            this.neGesamtersparnisAktuellesJahr.Value = (gesamtersparnis) / 12m;
        }

        protected virtual void hideGroupsVorsorgeersparnisNull(decimal gesamtersparnis)
        {
            // Only a strictly positive total shows the group, so zero or a negative value hides
            // it.
            if (gesamtersparnis > 0m)
            {
                this.grpVorsorgeersparnis.Visible = true;
                return;
            }
            this.grpVorsorgeersparnis.Visible = false;
        }

        private void btnProduktAuswahl_Click(object sender, EventArgs e)
        {
            // The service is queried again here rather than reusing the result from DataUpdated.
            ZaldeNor.Steuerersparnis.Input.IInputSteuerersparnis input =
                new Common_Core.Model.Adapter.Steuerersparnis.Input.InputSteuerersparnis(base.Kunde);
            Common_Core.Model.Adapter.Steuerersparnis.SteuerersparnisService adapter =
                new Common_Core.Model.Adapter.Steuerersparnis.SteuerersparnisService(input);

            ZaldeNor.Steuerersparnis.Output.IOutputSteuerersparnis output = adapter.getOutputSteuerersparnis();

            // The return value of this call is not stored.
            szenario.getRentenprodukteAsList(
                Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(
                    output.getGesamtersparnis(),
                    szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
                output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                output.getSteuerersparnisAlterseinkuenftegesetz(),
                output.getGesamtErsparnisSchnitt());

            // Each of the eight pension channels gets the same service outputs. The savings series
            // is keyed to that channel's own insurance start date through
            // getJahresWertBetragDatum. The last four constructor arguments are passed as null.
            Common_UI.ApplicationFrames.ProduktAuswahl produktauswahl = new Common_UI.ApplicationFrames.ProduktAuswahl(
                szenario.getVersorgungsWegBasisrente(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(),
                szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
                    output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                    output.getSteuerersparnisAlterseinkuenftegesetz(),
                    output.getGesamtErsparnisSchnitt()),
                szenario.getVersorgungsWegRiester(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(),
                szenario.getVersorgungsWegRiester().getVersicherungsbeginnVI()),
                    output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                    output.getSteuerersparnisAlterseinkuenftegesetz(),
                    output.getGesamtErsparnisSchnitt()),
                szenario.getVersorgungswegKlassischeRente(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(),
                szenario.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI()),
                    output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                    output.getSteuerersparnisAlterseinkuenftegesetz(),
                    output.getGesamtErsparnisSchnitt()),
                szenario.getVersorgungsWegBetrieblicheAltersVorsorge(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(),
                szenario.getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI()),
                    output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                    output.getSteuerersparnisAlterseinkuenftegesetz(),
                    output.getGesamtErsparnisSchnitt()),
                szenario.getVersorgungsWegBAVPensionskasse(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(),
                szenario.getVersorgungsWegBAVPensionskasse().getVersicherungsbeginnVI()),
                    output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                    output.getSteuerersparnisAlterseinkuenftegesetz(),
                    output.getGesamtErsparnisSchnitt()),
                szenario.getVersorgungsWegBAVPensionsfonds(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(),
                szenario.getVersorgungsWegBAVPensionsfonds().getVersicherungsbeginnVI()),
                    output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                    output.getSteuerersparnisAlterseinkuenftegesetz(),
                    output.getGesamtErsparnisSchnitt()),
                szenario.getVersorgungsWegBAVUnterstuetzungskasse(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(),
                szenario.getVersorgungsWegBAVUnterstuetzungskasse().getVersicherungsbeginnVI()),
                    output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                    output.getSteuerersparnisAlterseinkuenftegesetz(),
                    output.getGesamtErsparnisSchnitt()),
                szenario.getVersorgungsWegBAVDirektzusage(Common_Base_Calc.Util.ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(),
                szenario.getVersorgungsWegBAVDirektzusage().getVersicherungsbeginnVI()),
                    output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
                    output.getSteuerersparnisAlterseinkuenftegesetz(),
                    output.getGesamtErsparnisSchnitt()),
                null,
                null,
                null,
                null);

            // The dialog opens modally with this control as its owner, so this method returns only
            // after it closes.
            produktauswahl.ShowDialog(this);
        }

        protected virtual void btnDetailVorsorgeersparnis_Click(object sender, EventArgs e)
        {
            // A new VorsorgeErsparnis dialog is created and shown modally on each click.
            new Common_UI.ApplicationFrames.VorsorgeErsparnis().ShowDialog(this);
        }

        protected override void Dispose(bool disposing)
        {
            // The components container is disposed only on an explicit dispose, not from a
            // finalizer, before the base cleanup runs.
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the new controls and adds them to the base layout, with the base groups' layout
        /// suspended so that nothing relayouts midway. Each SetChildIndex call moves its control to
        /// index 0, so grpEinkommenVI, which is set last, ends up at the front. Each SuspendLayout
        /// or BeginInit is paired with a ResumeLayout or EndInit at the end.
        /// </summary>
        private void InitializeComponent()
        {
            Appearance appearance1 = new Appearance();
            this.grpVorsorgeersparnis = new UltraGroupBox();
            this.btnDetailVorsorgeersparnis = new Common_UI.ButtonControls.DetailButton();
            this.neGesamtersparnisAktuellesJahr = new Common_UI.Components.Input.CurrencyInput();
            this.lblSteuerentlastung = new UltraLabel();
            this.btnProduktAuswahl = new UltraButton();
            this.label3 = new UltraLabel();
            this.grpEinkommenVI.SuspendLayout();
            this.jahresbruttoeinkommenVI.BeginInit();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            this.grpSozialversicherungPartner.SuspendLayout();
            this.grpEinkommenPartner.SuspendLayout();
            this.jahresbruttoeinkommenPA.BeginInit();
            this.grpNettoeinkommen.SuspendLayout();
            this.grpVorsorgeersparnis.SuspendLayout();
            this.neGesamtersparnisAktuellesJahr.BeginInit();
            base.SuspendLayout();
            this.btnEinkommenDetailVI.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnEinkommenDetailPA.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.grpVorsorgeersparnis.Controls.Add(this.btnDetailVorsorgeersparnis);
            this.grpVorsorgeersparnis.Controls.Add(this.neGesamtersparnisAktuellesJahr);
            this.grpVorsorgeersparnis.Controls.Add(this.lblSteuerentlastung);
            this.grpVorsorgeersparnis.Location = new Point(9, 0x1d0);
            this.grpVorsorgeersparnis.Name = "grpVorsorgeersparnis";
            this.grpVorsorgeersparnis.Size = new Size(0x18d, 0x4f);
            this.grpVorsorgeersparnis.TabIndex = 6;
            this.grpVorsorgeersparnis.TabStop = false;
            this.grpVorsorgeersparnis.Text = "Vorsorge-Ersparnis {0}";
            this.btnDetailVorsorgeersparnis.BackColor = Color.Green;
            this.btnDetailVorsorgeersparnis.ForeColor = Color.Green;
            this.btnDetailVorsorgeersparnis.Location = new Point(0xee, 0x2e);
            this.btnDetailVorsorgeersparnis.Name = "btnDetailVorsorgeersparnis";
            this.btnDetailVorsorgeersparnis.Size = new Size(0x94, 0x19);
            this.btnDetailVorsorgeersparnis.TabIndex = 6;
            this.btnDetailVorsorgeersparnis.TabStop = false;
            this.btnDetailVorsorgeersparnis.Tag = "detailButtonBig";
            this.btnDetailVorsorgeersparnis.Text = "Berechnung";
            this.btnDetailVorsorgeersparnis.Click += new EventHandler(this.btnDetailVorsorgeersparnis_Click);
            this.neGesamtersparnisAktuellesJahr.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            appearance1.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            appearance1.ForeColor = SystemColors.ControlText;
            appearance1.TextTrimming = TextTrimming.None;
            this.neGesamtersparnisAktuellesJahr.Appearance = appearance1;
            this.neGesamtersparnisAktuellesJahr.AutoSize = false;
            this.neGesamtersparnisAktuellesJahr.BackColor = Color.FromArgb(0xd4, 0xd0, 200);
            this.neGesamtersparnisAktuellesJahr.Location = new Point(0x11f, 0x15);
            this.neGesamtersparnisAktuellesJahr.Name = "neGesamtersparnisAktuellesJahr";
            this.neGesamtersparnisAktuellesJahr.PromptChar = ' ';
            this.neGesamtersparnisAktuellesJahr.ReadOnly = true;
            this.neGesamtersparnisAktuellesJahr.Size = new Size(0x63, 0x16);
            this.neGesamtersparnisAktuellesJahr.TabIndex = 11;
            this.neGesamtersparnisAktuellesJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGesamtersparnisAktuellesJahr.TabStop = false;
            this.lblSteuerentlastung.Location = new Point(6, 0x15);
            this.lblSteuerentlastung.Name = "lblSteuerentlastung";
            this.lblSteuerentlastung.Size = new Size(0xdd, 0x16);
            this.lblSteuerentlastung.TabIndex = 0;
            this.lblSteuerentlastung.Text = "Vorsorge-Ersparnis {0}";
            this.btnProduktAuswahl.BackColor = Color.White;
            this.btnProduktAuswahl.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnProduktAuswahl.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnProduktAuswahl.Location = new Point(0xf7, 0x1b2);
            this.btnProduktAuswahl.Name = "btnProduktAuswahl";
            this.btnProduktAuswahl.Size = new Size(0x94, 0x19);
            this.btnProduktAuswahl.TabIndex = 7;
            this.btnProduktAuswahl.Tag = "buttonDefault";
            this.btnProduktAuswahl.Text = "Produktauswahl";
            this.btnProduktAuswahl.Click += new EventHandler(this.btnProduktAuswahl_Click);
            this.label3.Location = new Point(0x19, 0x1b2);
            this.label3.Name = "label3";
            this.label3.Size = new Size(0xb8, 0x19);
            this.label3.TabIndex = 8;
            this.label3.Text = "Auswahl der Produkte";
            base.Controls.Add(this.label3);
            base.Controls.Add(this.btnProduktAuswahl);
            base.Controls.Add(this.grpVorsorgeersparnis);
            base.Name = "Einkommen";
            base.Controls.SetChildIndex(this.pnlPartner, 0);
            base.Controls.SetChildIndex(this.grpNettoeinkommen, 0);
            base.Controls.SetChildIndex(this.grpVorsorgeersparnis, 0);
            base.Controls.SetChildIndex(this.btnProduktAuswahl, 0);
            base.Controls.SetChildIndex(this.label3, 0);
            base.Controls.SetChildIndex(this.grpSozialversicherungVI, 0);
            base.Controls.SetChildIndex(this.grpEinkommenVI, 0);
            this.grpEinkommenVI.ResumeLayout(false);
            this.jahresbruttoeinkommenVI.EndInit();
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            this.grpSozialversicherungPartner.ResumeLayout(false);
            this.grpEinkommenPartner.ResumeLayout(false);
            this.jahresbruttoeinkommenPA.EndInit();
            this.grpNettoeinkommen.ResumeLayout(false);
            this.grpVorsorgeersparnis.ResumeLayout(false);
            this.neGesamtersparnisAktuellesJahr.EndInit();
            base.ResumeLayout(false);
        }
    }

}
