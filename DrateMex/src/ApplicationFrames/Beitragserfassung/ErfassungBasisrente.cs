/*
 * Edits a VersorgungswegRente in place in a dialog and undoes the edits unless the dialog ends
 * with OK. The constructor copies the current values of rente into readonly fields, fills the
 * product combo and the guarantee-time combo, and then calls fillGUI. fillGUI loads the combos
 * from rente and shows one of two embedded controls, depending on the product variant. Each combo
 * handler writes its selection into rente and calls fillGUI again. OnFormClosing writes the copied
 * values back when the result is not OK. The updating flag makes the handlers ignore the
 * ValueChanged events that fillGUI itself raises.
 */
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using System;
using System.Windows.Forms;

namespace DrateMex.ApplicationFrames.Beitragserfassung
{
    public partial class ErfassungBasisrente : UIDetailmasken
    {
        /// <summary>
        /// Changes go straight to this object while the dialog is open; the snapshot fields below
        /// are the only way to undo them.
        /// </summary>
        private readonly VersorgungswegRente rente;

        /// <summary>
        /// Snapshot fields, filled once in the constructor and read only by OnFormClosing to
        /// restore rente when the dialog is not confirmed with OK.
        /// </summary>
        private readonly decimal beitragProMonat;
        private readonly decimal einmalbeitrag;
        private readonly decimal beitragsDynamik;
        private readonly decimal nettobeitrag;
        private readonly Boolean beitragDurchUserGeaendert;
        private readonly Beitragsvorgabe? beitragsvorgabe;
        private readonly int beitragsZahlungsdauer;
        private readonly ProduktVariante? produktVariante;
        private readonly Beitragsvariante beitragsvariante;
        private readonly Boolean useHatMaximaleSparleistungBasisrente;
        private readonly Boolean beitragsZahlungsdauerKuerzen;
        private readonly Boolean isFENTATIAVorhanden;
        private readonly decimal anteilFENTATIAFonds;
        private readonly int rentengarantiezeit;

        /// <summary>
        /// Eigenberatung locks the product combo to the current variant and shows the
        /// guarantee-time row. Any other value offers variants R and N and hides that row.
        /// </summary>
        private readonly eBeratungsauswahl beratungsauswahl;

        /// <summary>
        /// Stays true until the first fillGUI finishes, so product-combo events raised while the
        /// constructor binds the data source are ignored.
        /// </summary>
        private Boolean firststart = true;
        /// <summary>
        /// Reentrancy guard: it is set while fillGUI assigns combo values, so the ValueChanged
        /// handlers return at once instead of writing back into rente or calling fillGUI again.
        /// </summary>
        private Boolean updating = false;

        public ErfassungBasisrente(VersorgungswegRente rente, Common_Base_Calc.Types.Enums.eBeratungsauswahl beratungsauswahl)
        {
            InitializeComponent();

            // Without an application context the constructor stops here, and every snapshot field
            // and rente keep their default values.
            if (AppContextProvider.getApplicationContext() == null)
                return;

            this.registerKeyEventHandler(this);
            this.setVisualStyle();

            this.rente = rente;
            this.beratungsauswahl = beratungsauswahl;
            this.beitragProMonat = rente.getSparleistungAktuellesJahr();
            this.einmalbeitrag = rente.getEinmalBeitrag();
            this.beitragsDynamik = rente.getBeitragsDynamik();
            this.nettobeitrag = rente.getNettobeitrag();
            this.beitragDurchUserGeaendert = rente.isBeitragDurchUserGeaendert();
            // The flag stays true while the dialog is open; its previous value is restored by
            // OnFormClosing on cancel.
            rente.setBeitragDurchUserGeaendert(true);
            this.beitragsvorgabe = rente.getBeitragsvorgabe();
            this.beitragsZahlungsdauer = rente.getBeitragsZahlungsdauerVI();
            this.produktVariante = rente.getProduktVariante();
            this.beitragsvariante = rente.getBeitragsvariante();
            this.useHatMaximaleSparleistungBasisrente = rente.isUseHatMaximaleSparleistungBasisrente();
            this.beitragsZahlungsdauerKuerzen = rente.isBeitragsZahlungsdauerKuerzenVI();
            this.isFENTATIAVorhanden = rente.isFENTATIAFondsVorhanden();
            this.anteilFENTATIAFonds = rente.getAnteilFENTATIAFonds();
            this.rentengarantiezeit = rente.getRentengarantiezeitVI();

            EvraRia.Collection.Interfaces.IListJN<KeyValuePairJN<Enum, String>> produktVariantenList = new ListJN<KeyValuePairJN<Enum, String>>();
            // In Eigenberatung the list holds only the current variant and the combo is disabled,
            // so the product cannot be changed.
            if (beratungsauswahl == eBeratungsauswahl.Eigenberatung)
            {
                this.cbProduktVariante.Enabled = false;
                string text = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(rente.getProduktVariante(), Rententyp.N);
                produktVariantenList.add(new KeyValuePairJN<Enum, String>(rente.getProduktVariante(), text));
            }
            else
            {
                produktVariantenList.add(new KeyValuePairJN<Enum, String>(ProduktVariante.R, EnumTextPairProvider.getEnumTextPair(ProduktVariante.R).getText()));
                produktVariantenList.add(new KeyValuePairJN<Enum, String>(ProduktVariante.N, EnumTextPairProvider.getEnumTextPair(ProduktVariante.N).getText()));
            }

            // A ValueChanged event raised by this binding reaches
            // cbProduktVariante_SelectedValueChanged while firststart is still true, so it is
            // ignored.
            this.cbProduktVariante.DataSource = produktVariantenList;
            
            
            this.lblRentenbeginnalter.Text = String.Format("{0} Jahre", this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI));
            this.lblVersicherungsbeginn.Text = rente.getVersicherungsbeginnVI().toShortDateString();
            this.InitializeCbRentengarantiezeit(beratungsauswahl);
            this.fillGUI();

        }

        /// <summary>
        /// Syncs the controls with rente, and returns at once if a refill is already running. The
        /// Beitragsvariante list is bound again on every call. Variants N and R show the OBVARA
        /// control and hide the info button, while GNM and GNS show the GNR control and the info
        /// button. For any other variant, visibility stays as it was.
        /// </summary>
        public void fillGUI()
        {
            if (this.updating)
                return;

            this.updating = true;
            this.Cursor = System.Windows.Forms.Cursors.WaitCursor;

            this.cbProduktVariante.Value = rente.getProduktVariante();

            this.cbBeitragsvariante.DisplayMember = "Value";
            this.cbBeitragsvariante.ValueMember = "Key";
            this.cbBeitragsvariante.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Beitragsvariante));

            this.cbBeitragsvariante.Value = rente.getBeitragsvariante();


            switch (rente.getProduktVariante())
            {
                case ProduktVariante.N:
                case ProduktVariante.R:
                    this.basisrenteOBVARA1.Visible = true;
                    this.basisrenteOBVARA1.setData(rente);
                    this.basisrenteGNR1.Visible = false;
                    this.infoBeitragsvariante.Visible = false;
                    break;

                case ProduktVariante.GNM:
                case ProduktVariante.GNS:
                    this.basisrenteOBVARA1.Visible = false;
                    this.basisrenteGNR1.Visible = true;
                    this.basisrenteGNR1.setData(rente);
                    this.infoBeitragsvariante.Visible = true;
                    break;
            }

            this.Cursor = System.Windows.Forms.Cursors.Default;
            // From now on, product-combo changes are passed on to rente.
            firststart = false;
            this.updating = false;
        }

        /// <summary>
        /// Offers guarantee times from 0 up to 85 minus the retirement age. For example, age 67
        /// gives the values 0 to 18, which is 19 entries. If the age is above 85, the loop never
        /// runs and the list stays empty. When the combo ends up with no value, it falls back to 5.
        /// </summary>
        private void InitializeCbRentengarantiezeit(eBeratungsauswahl beratungsauswahl)
        {
            this.cbRentengarantiezeit.Items.Clear();
            if (beratungsauswahl == eBeratungsauswahl.Eigenberatung)
            {
                this.cbRentengarantiezeit.Visible = true;
                for (int i = 0; i <= (85 - this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI)); i++)
                {
                    this.cbRentengarantiezeit.Items.Add(i);
                }
                this.cbRentengarantiezeit.Value = rente.getRentengarantiezeitVI();
                if (this.cbRentengarantiezeit.Value == null)
                    this.cbRentengarantiezeit.Value = 5;
            }
            else
            {
                // Hides the whole row, including both labels, not just the combo.
                this.pnlRentengarantiezeit.Visible = false;
            }
        }

        private void btnOk_Click(Object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(Object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Any close without OK, such as Cancel or the window close box, restores the snapshot. The
        /// flag, single premium, variant and guarantee time are written after setValues, so the
        /// snapshot values are the last ones set for them. For a NETTO premium, the stored net
        /// amount is multiplied by 12 before it is written back; for example, 150 becomes 1800.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (this.DialogResult != DialogResult.OK)
            {
                this.rente.setBeitragsZahlungsdauerVI(beitragsZahlungsdauer);
                this.rente.setBeitragsZahlungsdauerKuerzenVI(beitragsZahlungsdauerKuerzen);
                this.rente.setUseHatMaximaleSparleistungBasisrente(useHatMaximaleSparleistungBasisrente);
                this.rente.setFENTATIAFondsVorhanden(isFENTATIAVorhanden);
                // The fund share is restored only when a FENTATIA fund existed at open time.
                if (isFENTATIAVorhanden)
                    this.rente.setAnteilFENTATIAFonds(anteilFENTATIAFonds);
                this.rente.setValues(true, beitragsvorgabe, beitragProMonat, beitragsDynamik, produktVariante, true);
                this.rente.setBeitragDurchUserGeaendert(beitragDurchUserGeaendert);
                this.rente.setEinmalBeitrag(einmalbeitrag);
                this.rente.setBeitragsvariante(beitragsvariante);
                this.rente.setRentengarantiezeitVI(rentengarantiezeit);

                if (beitragsvorgabe == Beitragsvorgabe.NETTO)
                    this.rente.setNettobeitragVI(this.nettobeitrag * 12);
            }

            base.OnFormClosing(e);
        }

        /// <summary>
        /// Stores the previous variant and passes the current product and variant selections to
        /// rente.setValues. In Eigenberatung, an info box appears only when the variant actually
        /// changed to Reduziert. fillGUI then reloads the controls, because the visible control can
        /// change.
        /// </summary>
        private void cbBeitragsvariante_SelectedIndexChanged(Object sender, EventArgs e)
        {
            if (this.updating)
                return;

            Beitragsvariante currentBeitragvariante = this.rente.getBeitragsvariante();

            this.rente.setValues((ProduktVariante)cbProduktVariante.Value, 0, 0, (Beitragsvariante)cbBeitragsvariante.Value, false, 0, false);


            if (beratungsauswahl == eBeratungsauswahl.Eigenberatung && currentBeitragvariante != rente.getBeitragsvariante() && rente.getBeitragsvariante() == Beitragsvariante.Reduziert)
            {
                InfoBoxMitBerechnungssoftware infoBox = new InfoBoxMitBerechnungssoftware("InfoBeitragserfassungHinweisAngebotsdruck", "Hinweis zur Angebotserstellung");
                infoBox.ShowDialog();
            }

            this.fillGUI();
        }

        /// <summary>
        /// Writes the chosen product variant into rente and refills. The check on firststart drops
        /// the events raised while the constructor is still binding the combo.
        /// </summary>
        private void cbProduktVariante_SelectedValueChanged(Object sender, EventArgs e)
        {
            if (updating || firststart)
                return;

            this.rente.setProduktVariante((ProduktVariante)cbProduktVariante.Value);
            this.fillGUI();
        }

        /// <summary>
        /// The combo items are ints added by InitializeCbRentengarantiezeit, so the cast expects an
        /// int value.
        /// </summary>
        private void cbRentengarantiezeit_SelectedIndexChanged(Object sender, EventArgs e)
        {
            if (this.updating)
                return;

            this.rente.setRentengarantiezeitVI((int)this.cbRentengarantiezeit.Value);

            this.fillGUI();
        }

        /// <summary>
        /// Shows the same notice as a switch to Reduziert; the button is visible only for variants
        /// GNM and GNS.
        /// </summary>
        private void infoBeitragsvariante_Click(object sender, EventArgs e)
        {
            InfoBoxMitBerechnungssoftware infoBox = new InfoBoxMitBerechnungssoftware("InfoBeitragserfassungHinweisAngebotsdruck", "Hinweis zur Angebotserstellung");
            infoBox.ShowDialog();
        }
    }
}
