/*
 * Shows a dialog for editing the contributions of one pension (VersorgungswegRente) in a panel for
 * the prospect (VI) and, when the customer is married, a second panel for the partner (PA). The
 * constructor first takes a snapshot of the pension's values, the employer data and the wage data
 * for both persons. It then marks the contribution as user-changed and fills the panels. Closing
 * with OK leaves the pension as the panels and this dialog left it; any other close writes the
 * snapshot back. Changing the product variant may clear entered target values. The shared updating
 * flag stops fillGUI and the combo handler from running again while fillGUI is setting controls.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_Base.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls.Beitragserfassung;
using EvraRia.Collection;

namespace Common_UI.ApplicationFrames.Beitragserfassungen
{
    public class ErfassungBAV : UIDetailmasken
    {
        #region private constants
        /// <summary>
        /// Full dialog width with both panels, used in setSize: with the partner panel hidden the
        /// width becomes 1020 - 500 = 520.
        /// </summary>
        private const int mSize = 1020;
        #endregion

        #region protected fields
        /// <summary>
        /// Set for the whole of fillGUI; while true, fillGUI and the combo handler return at once,
        /// so setting the combo's value does not re-trigger a refill.
        /// </summary>
        protected bool updating = false;
        protected readonly VersorgungswegRente rente;
      
        /// <summary>
        /// Net contributions read at construction. On cancel they are written back multiplied by
        /// 12, but only when the original Beitragsvorgabe was NETTOBEITRAG.
        /// </summary>
        private readonly decimal nettobeitragVI;
        private readonly decimal nettobeitragPA;
        
        /// <summary>
        /// Snapshot of the pension's values at dialog open, written back in OnFormClosing when the
        /// result is not OK. The PA fields are filled only for a married customer and otherwise
        /// keep their defaults (0, false, null).
        /// </summary>
        private readonly decimal oldSparleistungVI;
        private readonly decimal oldSparleistungPA;
        
        private readonly Beitragsvorgabe? oldBeitragsVorgabeVI;
        private readonly Beitragsvorgabe? oldBeitragsVorgabePA;
        
        private readonly decimal oldBeitragsDynamikVI;
        private readonly decimal oldBeitragsDynamikPA;
        
        private readonly int oldBeitragsZahlungsdauerVI;
        private readonly int oldBeitragsZahlungsdauerPA;
        
        private readonly bool oldBeitragszahlungsdauerKuerzerVI;
        private readonly bool oldBeitragszahlungsdauerKuerzerPA;

        /// <summary>
        /// Product variant at dialog open. The combo handler compares every new selection against
        /// this value, not against the previous selection.
        /// </summary>
        protected readonly ProduktVariante? produktVariante;

        private readonly decimal oldRenteVI;
        private readonly decimal oldKapitalVI;
        private readonly bool oldRenteAnpassenVI;
        private readonly bool oldKapitalAnpassenVI;
        private readonly decimal oldRenteSteigerungVI;
 
        private readonly decimal oldRentePA;
        private readonly decimal oldKapitalPA;
        private readonly bool oldRenteAnpassenPA;
        private readonly bool oldKapitalAnpassenPA;
        private readonly decimal oldRenteSteigerungPA;

        /// <summary>
        /// Set by the reset methods when target values were really cleared; OnFormClosing reads
        /// them to decide whether to show the reset notice after OK.
        /// </summary>
        private bool vorgabeWerteResetVI = false;
        private bool vorgabeWerteResetPA = false;

        /// <summary>
        /// The flag's value before the constructor forces it to true; restored on any close other
        /// than OK.
        /// </summary>
        private readonly bool beitragDurchUserGeaendert;

        /// <summary>
        /// Employer subsidy and capital-forming-benefit settings at dialog open, restored on cancel
        /// because the panels may change them.
        /// </summary>
        private readonly decimal fixerArbeitgeberZuschussVI;
        private readonly decimal arbeitgeberZuschussUmwandlungVI;
        private readonly decimal sparleistungVLArbeitgeberAktuellesJahrVI;
        private readonly bool vlUmwandlungArbeitgeberAnteilVI;

        private readonly decimal fixerArbeitgeberZuschussPA;
        private readonly decimal arbeitgeberZuschussUmwandlungPA;
        private readonly decimal sparleistungVLArbeitgeberAktuellesJahrPA;
        private readonly bool vlUmwandlungArbeitgeberAnteilPA;
        #endregion
        #region private fields
        /// <summary>
        /// Passed unchanged to both panels in setBAVData.
        /// </summary>
        private readonly bool monatsWerte;

        #endregion
        #region public Constructors
        /// <summary>
        /// Does not call InitializeComponent, so no controls exist and the snapshot fields keep
        /// their defaults.
        /// </summary>
        public ErfassungBAV()
            : base()
        {
        }
        #endregion

        #region public Methods
        public ErfassungBAV(VersorgungswegRente rente,
            bool monatswerte,
            bool isProduktVarianteAenderbar)
            : base()
        {
            // Must run first: lblTitel, cbProdutkvariante and the binding source used below are
            // created here.
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
            this.rente = rente;
            this.monatsWerte = monatswerte;

            this.nettobeitragVI = rente.getNettobeitragVI();
            // Read before the next line sets the flag to true, so the original value can be
            // restored if the dialog is cancelled.
            this.beitragDurchUserGeaendert = rente.isBeitragDurchUserGeaendert();
            rente.setBeitragDurchUserGeaendert(true);

            lblTitel.Text = rente.getProduktDefaultName();
            this.produktVariante = rente.getProduktVariante();
            this.oldSparleistungVI = rente.getSparleistungAktuellesJahr(VIPA.VI);
            this.oldBeitragsVorgabeVI = rente.getBeitragsvorgabe(VIPA.VI);
            this.oldBeitragsDynamikVI = rente.getBeitragsDynamik();
            this.oldBeitragsZahlungsdauerVI = rente.getBeitragsZahlungsdauerVI();
            this.oldBeitragszahlungsdauerKuerzerVI = rente.isBeitragsZahlungsdauerKuerzenVI();
            this.oldRenteVI = rente.getBruttorenteEingegebenEdit();
            this.oldKapitalVI = rente.getKapitalwertRentenBeginnjahrBekanntEdit();
            this.oldRenteAnpassenVI = rente.isRenteAnpassen();
            this.oldKapitalAnpassenVI = rente.isKapitalAnpassen();
            this.oldRenteSteigerungVI = rente.getRentensteigerung();

            this.fixerArbeitgeberZuschussVI = Kunde.getSzenario().getBAVAGDaten().getFixerArbeitgeberZuschuss();
            this.arbeitgeberZuschussUmwandlungVI = Kunde.getSzenario().getBAVAGDaten().getProzentualerArbeitgeberZuschussEntgeltumwandlung();
            this.sparleistungVLArbeitgeberAktuellesJahrVI = Kunde.getInteressent().getLohndaten().getVLBeitragArbeitgeber();
            this.vlUmwandlungArbeitgeberAnteilVI = Kunde.getSzenario().getBAVAGDaten().isVLUmwandlung();

            // The partner's values are captured only when married, matching OnFormClosing, which
            // restores them only in that case.
            if (Kunde.isVerheiratet())
            {
                this.nettobeitragPA = rente.getNettobeitragPA();
                this.oldSparleistungPA = rente.getSparleistungAktuellesJahr(VIPA.PA);
                this.oldBeitragsVorgabePA = rente.getBeitragsvorgabe(VIPA.PA);
                this.oldBeitragsDynamikPA = rente.getBeitragsDynamikPA();
                this.oldBeitragsZahlungsdauerPA = rente.getBeitragsZahlungsdauerPA();
                this.oldBeitragszahlungsdauerKuerzerPA = rente.isBeitragsZahlungsdauerKuerzenPA();
                this.oldRentePA = rente.getBruttorenteEingegebenEditPA();
                this.oldKapitalPA = rente.getKapitalwertRentenBeginnjahrBekanntEditPA();
                this.oldRenteAnpassenPA = rente.isRenteAnpassenPA();
                this.oldKapitalAnpassenPA = rente.isKapitalAnpassenPA();
                this.oldRenteSteigerungPA = rente.getRentensteigerungPA();

                this.fixerArbeitgeberZuschussPA = Kunde.getSzenario().getBAVAGDatenPA().getFixerArbeitgeberZuschuss();
                this.arbeitgeberZuschussUmwandlungPA = Kunde.getSzenario().getBAVAGDatenPA().getProzentualerArbeitgeberZuschussEntgeltumwandlung();
                this.sparleistungVLArbeitgeberAktuellesJahrPA = Kunde.getEhegatte().getLohndaten().getVLBeitragArbeitgeber();
                this.vlUmwandlungArbeitgeberAnteilPA = Kunde.getSzenario().getBAVAGDatenPA().isVLUmwandlung();
            }

            cbProdutkvariante.Visible = true;
            cbProdutkvariante.Enabled = isProduktVarianteAenderbar;

            // Loads every product variant into the combo's binding source before fillGUI sets the
            // combo's value from the pension.
            foreach (KeyValuePairJN<Enum, string> kvp in EnumTextPairProvider.getAvailableEnumsWithText(typeof(ProduktVariante)))
            {
                bindingProduktvariante.Add(kvp);
            }
            fillGUI();
        }
        #endregion

        #region private Methods
        /// <summary>
        /// Shows or hides the two panels and sizes the form. A person counts as eligible when
        /// isBAVfaehig is true and their pension start age is at least the earliest subsidized BAV
        /// start age. Married: an ineligible VI hides its panel, moves PA into VI's place and sets
        /// the width to 495 + 20 = 515. Then PA is shown if eligible, or hidden with width 520. If
        /// both are ineligible, the later assignment gives 520. Unmarried: the width is 515 and PA
        /// is always hidden.
        /// </summary>
        private void setSize()
        {
            if (Kunde.isVerheiratet())
            {

                if (!Kunde.getInteressent().isBAVfaehig() ||Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) 
                    < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV() )
                {
                    bAVVI.Visible = false;
                    bAVPA.Location = bAVVI.Location;
                        
                    this.Width = grpProduktvariante.Width + 20;
                }


                if (Kunde.getEhegatte().isBAVfaehig() && Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PA) 
                    >= Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV())
                {
                    bAVPA.Visible = true;
                }
                else
                {
                    bAVPA.Visible = false;
                    this.Width = mSize - bAVVI.Width;
                }
            }
            else
            {
                this.Width = grpProduktvariante.Width + 20;
                if (!Kunde.getInteressent().isBAVfaehig() || Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) 
                    < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV())
                {
                    bAVVI.Visible = false;
                    bAVPA.Visible = false;
                }
                else
                {
                    bAVPA.Visible = false;
                }
            }
        }
        /// <summary>
        /// Uses the same eligibility test as setSize to pick which panels receive data, so a panel
        /// is filled only when setSize leaves it visible (or, for VI, unchanged).
        /// </summary>
        private void fillGUI()
        {
            if (updating) return;
            updating = true;

            setSize();
            
            // Raises ValueChanged, but the combo handler returns because updating is already true.
            cbProdutkvariante.Value = rente.getProduktVariante();

            if ( Kunde.isVerheiratet() && Kunde.getEhegatte().isBAVfaehig() && 
                Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PA) >= Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV())
            {
                if (Kunde.getInteressent().isBAVfaehig() && Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) 
                    >= Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV())
                {
                    setBAVData(true, true);
                }
                else
                {
                    setBAVData(false, true);
                }
            }
            else if (Kunde.getInteressent().isBAVfaehig() && Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) 
                >= Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV())
            {
                setBAVData(true, false);
            }
            else
            {
                setBAVData(false, false);
            }

            updating = false;
        }


        /// <summary>
        /// Passes each panel its person's snapshot values together with the shared pension object.
        /// </summary>
        private void setBAVData(bool bAVVIData, bool bAVPAData)
        {
            if (bAVVIData)
                bAVVI.setData(VIPA.VI, rente, nettobeitragVI, monatsWerte, oldSparleistungVI, oldBeitragsDynamikVI,
                    oldKapitalAnpassenVI, oldRenteAnpassenVI, oldBeitragsZahlungsdauerVI);
            if (bAVPAData)
                bAVPA.setData(VIPA.PA, rente, nettobeitragPA, monatsWerte, oldSparleistungPA, oldBeitragsDynamikPA,
                    oldKapitalAnpassenPA, oldRenteAnpassenPA, oldBeitragsZahlungsdauerPA);
        }
        
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Set before Close so OnFormClosing sees OK and skips the restore.
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
        
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Any close that is not OK, including the title-bar close button, restores the snapshot:
        /// employer data, wage data, payment duration, target values, contribution settings and
        /// product variant, first for VI and then, if married, for PA. After an OK close, the reset
        /// notice is shown if either panel or the variant handler cleared target values.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (this.DialogResult != DialogResult.OK)
            {
                this.rente.setBeitragDurchUserGeaendert(beitragDurchUserGeaendert);
                Kunde.getSzenario().getBAVAGDaten().setFixerArbeitgeberZuschuss(fixerArbeitgeberZuschussVI);
                Kunde.getSzenario().getBAVAGDaten().setProzentualerArbeitgeberZuschussEntgeltumwandlung(arbeitgeberZuschussUmwandlungVI);
                Kunde.getSzenario().getBAVAGDaten().setVLUmwandlung(vlUmwandlungArbeitgeberAnteilVI);
                Kunde.getInteressent().getLohndaten().setVLBeitragArbeitgeber(sparleistungVLArbeitgeberAktuellesJahrVI);

                rente.setBeitragsZahlungsdauer(VIPA.VI, oldBeitragsZahlungsdauerVI);
                rente.setBeitragsZahlungsdauerKuerzen(VIPA.VI, oldBeitragszahlungsdauerKuerzerVI);
                rente.setValuesVorgabeWerte(oldRenteVI, oldKapitalVI, oldRenteAnpassenVI, oldKapitalAnpassenVI,
                    oldRenteSteigerungVI, VIPA.VI);

                rente.setValues(beitragDurchUserGeaendert, oldBeitragsVorgabeVI, oldSparleistungVI,
                    oldBeitragsDynamikVI, produktVariante, VIPA.VI);
                Beitragsvorgabe? beitragsvorgabe = oldBeitragsVorgabeVI;
                // Example: a snapshot net contribution of 100 is written back as
                // setNettobeitragVI(1200).
                if (beitragsvorgabe == Beitragsvorgabe.NETTOBEITRAG && beitragsvorgabe.HasValue)
                    rente.setNettobeitragVI(nettobeitragVI * 12);

                if (Kunde.isVerheiratet())
                {
                    Kunde.getSzenario().getBAVAGDatenPA().setFixerArbeitgeberZuschuss(fixerArbeitgeberZuschussPA);
                    Kunde.getSzenario().getBAVAGDatenPA().setProzentualerArbeitgeberZuschussEntgeltumwandlung(arbeitgeberZuschussUmwandlungPA);
                    Kunde.getSzenario().getBAVAGDatenPA().setVLUmwandlung(vlUmwandlungArbeitgeberAnteilPA);
                    Kunde.getEhegatte().getLohndaten().setVLBeitragArbeitgeber(sparleistungVLArbeitgeberAktuellesJahrPA);

                    rente.setBeitragsZahlungsdauer(VIPA.PA, oldBeitragsZahlungsdauerPA);
                    rente.setBeitragsZahlungsdauerKuerzen(VIPA.PA, oldBeitragszahlungsdauerKuerzerPA);
                    rente.setValuesVorgabeWerte(oldRentePA, oldKapitalPA, oldRenteAnpassenPA, oldKapitalAnpassenPA,
                        oldRenteSteigerungPA, VIPA.PA);

                    rente.setValues(beitragDurchUserGeaendert, oldBeitragsVorgabePA, oldSparleistungPA,
                        oldBeitragsDynamikPA, produktVariante, VIPA.PA);
                    Beitragsvorgabe? beitragsvorgabePA = oldBeitragsVorgabePA;
                    if (beitragsvorgabePA == Beitragsvorgabe.NETTOBEITRAG && beitragsvorgabePA.HasValue)
                        rente.setNettobeitragPA(nettobeitragPA * 12);
                }
            }
            else if (Kunde.isVerheiratet() && ((bAVPA.VorgabeWerteReset || vorgabeWerteResetPA) || (bAVVI.VorgabeWerteReset || vorgabeWerteResetVI)))
                new CustomMessageBox("Die erfasste Ablaufleistung bzw. Rente des Interessenten und des Partners wurde zurückgesetzt.", "Hinweis").ShowDialog();

            else if (!Kunde.isVerheiratet() && (bAVVI.VorgabeWerteReset || vorgabeWerteResetVI))
                new CustomMessageBox("Die erfasste Ablaufleistung bzw. Rente des Interessenten wurde zurückgesetzt.", "Hinweis").ShowDialog();

            // Runs after the restore or notice, so the base class's closing logic sees the
            // restored values.
            base.OnFormClosing(e);
        }
        /// <summary>
        /// Called on the combo's ValueChanged. If the new value differs from the variant at dialog
        /// open, or that original was null, the target values are cleared for VI and, if married,
        /// for PA. Switching A→B→A therefore clears on the first change, and the clearing is not
        /// undone on the way back. The pension then takes the new variant and the panels are
        /// refilled.
        /// </summary>
        private void cbProdutkvariante_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating) return;
            ProduktVariante? prudktVariante = (ProduktVariante?)cbProdutkvariante.Value;
            ProduktVariante? produktverianteAlt = this.produktVariante;
            ProduktVariante? produktVarianteNeu = prudktVariante;
            if (produktverianteAlt != produktVarianteNeu || !produktverianteAlt.HasValue)
            {
                resetVorgabeWerteVI();
                if (Kunde.isVerheiratet())
                    resetVorgabeWertePA();
            }
            this.rente.setProduktVariante(prudktVariante);

            fillGUI();
        }
        /// <summary>
        /// Clears only when the snapshot had Rente or Kapital adjustment enabled; otherwise nothing
        /// was entered and no notice is due. All five target values for VI are set to zero or
        /// false.
        /// </summary>
        private void resetVorgabeWerteVI()
        {
            if (!(oldKapitalAnpassenVI || oldRenteAnpassenVI))
                return;

            this.vorgabeWerteResetVI = true;

            this.rente.setValuesVorgabeWerte(0, 0, false, false, 0, VIPA.VI);
        }

        /// <summary>
        /// Same rule as for VI, applied to the partner's snapshot flags and values.
        /// </summary>
        private void resetVorgabeWertePA()
        {
            if (!(oldKapitalAnpassenPA || oldRenteAnpassenPA))
                return;

            this.vorgabeWerteResetPA = true;

            this.rente.setValuesVorgabeWerte(0, 0, false, false, 0, VIPA.PA);
        }
        #endregion

        /// <summary>
        /// Disposes the designer container (which holds the binding source) before the base form
        /// disposes its controls.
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
        /// Builds the layout. Both panels are 500 wide, with PA at x = 508. The combo is bound to
        /// bindingProduktvariante and shows each pair's Value while returning its Key as the
        /// variant. Its ValueChanged event is wired to the variant handler.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            this.grpProduktvariante = new UltraGroupBox();
            this.pnlDynamik = new UltraPanel();
            this.cbProdutkvariante = new UltraComboEditor();
            this.lblProduktvariante = new UltraLabel();
            this.bAVPA = new BAV();
            this.bAVVI = new BAV();
            this.bindingProduktvariante = new BindingSource(this.components);
            this.pnlHeader.SuspendLayout();
            this.grpProduktvariante.SuspendLayout();
            this.pnlDynamik.SuspendLayout();
            ((ISupportInitialize)this.bindingProduktvariante).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new Size(1014, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.TabIndex = 0;
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new Point(523, 560);
            this.btnAbbrechen.TabIndex = 11;
            this.btnAbbrechen.Click += new EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new Point(397, 560);
            this.btnOk.TabIndex = 10;
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            // 
            // grpProduktvariante
            // 
            this.grpProduktvariante.Controls.Add(this.pnlDynamik);
            this.grpProduktvariante.Location = new Point(5, 40);
            this.grpProduktvariante.Name = "grpProduktvariante";
            this.grpProduktvariante.Size = new Size(495, 50);
            this.grpProduktvariante.TabIndex = 0;
            this.grpProduktvariante.TabStop = false;
            this.grpProduktvariante.Text = "Produktvariante";
            // 
            // pnlDynamik
            // 
            this.pnlDynamik.ClientArea.Controls.Add(this.cbProdutkvariante);
            this.pnlDynamik.ClientArea.Controls.Add(this.lblProduktvariante);
            this.pnlDynamik.Location = new Point(3, 16);
            this.pnlDynamik.Margin = new Padding(0, 0, 0, 4);
            this.pnlDynamik.Name = "pnlDynamik";
            this.pnlDynamik.Size = new Size(471, 27);
            this.pnlDynamik.TabIndex = 5;
            // 
            // cbProdutkvariante
            // 
            this.cbProdutkvariante.DataSource = this.bindingProduktvariante;
            this.cbProdutkvariante.DisplayMember = "Value";
            this.cbProdutkvariante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbProdutkvariante.Location = new Point(290, 3);
            this.cbProdutkvariante.Name = "cbProdutkvariante";
            this.cbProdutkvariante.Size = new Size(181, 21);
            this.cbProdutkvariante.TabIndex = 0;
            this.cbProdutkvariante.ValueMember = "Key";
            this.cbProdutkvariante.ValueChanged += new EventHandler(this.cbProdutkvariante_SelectedIndexChanged);
            // 
            // lblProduktvariante
            // 
            this.lblProduktvariante.Location = new Point(3, 0);
            this.lblProduktvariante.Name = "lblProduktvariante";
            this.lblProduktvariante.Size = new Size(281, 22);
            this.lblProduktvariante.TabIndex = 3;
            this.lblProduktvariante.Text = "Produktvariante";
            // 
            // bAVPA
            // 
            this.bAVPA.Location = new Point(508, 95);
            this.bAVPA.Name = "bAVPA";
            this.bAVPA.Size = new Size(500, 459);
            this.bAVPA.TabIndex = 2;
            // 
            // bAVVI
            // 
            this.bAVVI.Location = new Point(3, 95);
            this.bAVVI.Name = "bAVVI";
            this.bAVVI.Size = new Size(500, 459);
            this.bAVVI.TabIndex = 1;
            // 
            // bindingProduktvariante
            // 
            this.bindingProduktvariante.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // ErfassungBAV
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(1014, 592);
            this.Controls.Add(this.bAVVI);
            this.Controls.Add(this.bAVPA);
            this.Controls.Add(this.grpProduktvariante);
            this.FormBorderStyle = FormBorderStyle.FixedSingle;
            this.Name = "ErfassungBAV";
            this.Text = "Erfassung Beitrag";
            this.Controls.SetChildIndex(this.grpProduktvariante, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.bAVPA, 0);
            this.Controls.SetChildIndex(this.bAVVI, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpProduktvariante.ResumeLayout(false);
            this.pnlDynamik.ResumeLayout(false);
            ((ISupportInitialize)this.bindingProduktvariante).EndInit();
            this.ResumeLayout(false);
        }

        private IContainer components;
        private UltraGroupBox grpProduktvariante;
        private UltraPanel pnlDynamik;
        private UltraComboEditor cbProdutkvariante;
        protected UltraLabel lblProduktvariante;
        /// <summary>
        /// Partner panel; setSize hides it for unmarried customers or an ineligible partner.
        /// </summary>
        private BAV bAVPA;
        /// <summary>
        /// Prospect panel; setSize hides it when the prospect is ineligible, and its location is
        /// reused for the partner panel.
        /// </summary>
        private BAV bAVVI;
        private BindingSource bindingProduktvariante;
    }
}
