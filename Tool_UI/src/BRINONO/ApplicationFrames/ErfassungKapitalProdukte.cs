/*
 * Edits one year's contribution to capital products: a monthly amount, a yearly increase rate, an
 * optional shortened payment duration, the split across the four fund classes, and one-off
 * payments. The private fields hold all the state. Each Validated or CheckedChanged handler writes
 * one field and then calls fillGUI, which overwrites every control from those fields and from the
 * customer's scenario. The constructor must fill the fields before its own fillGUI call. Only the
 * one-off amounts skip the fields and are read from and written to the scenario directly.
 */
#region

using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.Model.Basisdaten.AssetAllocations;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.Components.Input;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Tool_Core.BRINONO.Model.SzenarioDaten;

#endregion

namespace Tool_UI.BRINONO.ApplicationFrames
{
    /// <summary>
    /// Dialog that edits one year's contribution to capital products. The caller reads back the
    /// results through the get... methods after the dialog closes with OK. Every change event
    /// writes into the fields first and then rebuilds the whole form through fillGUI.
    /// </summary>
    public class ErfassungKapitalProdukte : UIDetailmasken
    {
        /// <summary>
        /// Working clone of the caller's allocation, edited by the four share handlers. It stays
        /// null when the constructor receives null.
        /// </summary>
        private readonly Asset asset;
        /// <summary>
        /// Clone of the default allocation. It is only read, to fill the read-only view when the
        /// allocation is not being adjusted.
        /// </summary>
        private readonly Asset assetOld;
        /// <summary>
        /// The monthly input and the four per-fund amounts are all derived from this one value in
        /// fillGUI.
        /// </summary>
        private decimal summeBeitraege;
        /// <summary>
        /// Stored as a fraction. The Validated handler keeps user input between 0 and 0.2, but the
        /// constructor value is taken without a check.
        /// </summary>
        private decimal beitragsDynamik;
        /// <summary>
        /// Changes only when the combo yields an int. Otherwise it keeps the constructor value.
        /// </summary>
        private int beitragsZahlungsdauer;
        /// <summary>
        /// Mirrors the ja button of the allocation question. It picks which allocation fillGUI
        /// shows and whether its share inputs are editable.
        /// </summary>
        private bool assetGeaendert;
        /// <summary>
        /// Mirrors the ja button of the shorten question. It decides whether the duration combo is
        /// filled and enabled.
        /// </summary>
        private bool beitragsZahlungsdauerKuerzen;
        private IContainer components;
        private CurrencyInput neBeitragProMonat;
        private PercentageInput neBeitragsDynamik;
        private UltraLabel label1;
        private UltraLabel label2;
        private UltraLabel lblBeitragszahlungsdauer;
        private UltraGroupBox grpBeitrag;
        private UltraGroupBox grpAssetAllocation;
        private UltraGroupBox grpOptionen;
        private UltraLabel label6;
        private UltraLabel label5;
        private UltraLabel label4;
        private UltraLabel label3;
        private UltraLabel label7;
        private RadioButton rdbAssetAendernNein;
        private RadioButton rdbAssetAendernJa;
        private CurrencyInput neBeitragLeben;
        private PercentageInput neAssetLeben;
        private CurrencyInput neBeitragImmofonds;
        private PercentageInput neAssetImmofonds;
        private CurrencyInput neBeitragRentenfonds;
        private PercentageInput neAssetRentenfonds;
        private CurrencyInput neBeitragAktienfonds;
        private PercentageInput neAssetAktienfonds;
        /// <summary>
        /// The constructor replaces this default instance with the caller's value. Its year is the
        /// upper end of the duration list.
        /// </summary>
        private readonly DateTimeJN rentenbeginnJahr = new DateTimeJN();
        private UltraLabel label8;
        private CurrencyInput neEinmalBeitragGesamt;
        private CalcButton btnRechnerEinmalBeitrag;
        private UltraPanel pnlAsset;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBeitragsZahlungsdauer;
        private RadioButton rdbBeitragsZahlungsdauerKuerzenNEIN;
        private RadioButton rdbBeitragsZahlungsdauerKuerzenJA;
        private UltraLabel label9;
        #region ------------ Konstruktoren ---------------------
        /// <summary>
        ///   Initialisiert eine neue Instanz der <see cref = "ErfassungKapitalProdukte" /> class.
        /// </summary>
        /// <param name = "beitrag">The beitrag.</param>
        /// <param name = "dynamik">The dynamik.</param>
        /// <param name = "asset">The asset.</param>
        /// <param name = "asset_default">The asset_default.</param>
        /// <param name = "assetgeaendert">if set to <c>true</c> [assetgeaendert].</param>
        /// <param name = "showgrpAsset">if set to <c>true</c> [showgrp asset].</param>
        public ErfassungKapitalProdukte(decimal beitrag, decimal dynamik, int beitragsZahlungsdauer, Asset asset,
            Asset asset_default, bool assetgeaendert, bool showgrpAsset, DateTimeJN rentenbeginnJahr, bool beitragsZahlungsdauerKuerzen)
        {
            // Must run first, because every later line touches controls that it creates.
            InitializeComponent();

            registerKeyEventHandler(this);

            // All fields are set before any control work, since fillGUI reads each of them.
            this.rentenbeginnJahr = rentenbeginnJahr;
            summeBeitraege = beitrag;
            beitragsDynamik = dynamik;
            this.beitragsZahlungsdauer = beitragsZahlungsdauer;
            this.beitragsZahlungsdauerKuerzen = beitragsZahlungsdauerKuerzen;
            // Both assets are cloned, so edits made here stay local until the caller takes
            // getNeuerAsset. When asset is null, the per-fund edit handlers have nothing to write
            // into. asset_default must not be null, because it is cloned without a check.
            if (asset != null) this.asset = (Asset)asset.Clone();
            assetOld = (Asset)asset_default.Clone();
            assetGeaendert = assetgeaendert;
            // The group and the ja/nein panel are hidden together, so with showgrpAsset false the
            // allocation cannot be switched at all.
            grpAssetAllocation.Visible = showgrpAsset;
            pnlAsset.Visible = showgrpAsset;

            // If the allocation group is hidden, the options group moves up into its place and the
            // form shrinks by that group's height. This keeps the OK and Cancel buttons below the
            // options group.
            if (!showgrpAsset)
            {
                grpOptionen.Location = grpAssetAllocation.Location;
                Height -= grpAssetAllocation.Height;
            }
            // Runs last so that the controls show the fields just set, including the moved and
            // resized layout.
            fillGUI();
        }
        #endregion

        #region ------------ Properties ---------------------
        /// <summary>
        /// Yearly total, not the monthly amount shown in the input. The form shows it divided by
        /// 12.
        /// </summary>
        public decimal getSummeBeitraege()
        {
            return summeBeitraege;
        }

        public decimal getBeitragsDynamik()
        {
            // A fraction such as 0.05, not a percent number.
            return beitragsDynamik;
        }

        public int getBeitragsZahlungsdauer()
        {
            // Returns the constructor value unless an int was picked in the combo. A picking is
            // only possible while shortening is on, and a value picked before shortening is
            // switched off again is kept.
            return beitragsZahlungsdauer;
        }

        public bool getBeitragsZahlungsdauerKuerzen()
        {
            return beitragsZahlungsdauerKuerzen;
        }


        public Asset getNeuerAsset()
        {
            // The clone is returned the same way whether or not the adjust option is on. Only the
            // flag from getAssetAllocationDurchBenutzerGeaendert tells the two cases apart.
            return asset;
        }

        public bool getAssetAllocationDurchBenutzerGeaendert()
        {
            return assetGeaendert;
        }

        #endregion

        #region ------------   Methods ------------

        /// <summary>
        ///   füllt die gesamte GUI (Handler für den Datenaustausch)
        /// </summary>
        public void fillGUI()
        {
            lblTitel.Text = "Kapitalprodukte";
            // The form shows a monthly figure while the field keeps the yearly sum. For example,
            // 2400 a year shows as 200 a month.
            neBeitragProMonat.Value = summeBeitraege/12;
            neBeitragsDynamik.Value = beitragsDynamik;
            // Setting these can raise rdbAssetAendernJa_CheckedChanged, which calls fillGUI again
            // from inside this call. The handler stores the same value that was just assigned, so
            // the nested pass ends in the same state and the recursion stops.
            rdbAssetAendernJa.Checked = assetGeaendert;
            rdbAssetAendernNein.Checked = !assetGeaendert;
            // Not kept in a field. The total is read from the scenario again on every refresh, so
            // it picks up changes made in the one-off sub-dialog.
            neEinmalBeitragGesamt.Value =
                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getSummeEinmalbeitrag();

            // Same re-entrant pattern as the allocation buttons, through
            // rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged.
            rdbBeitragsZahlungsdauerKuerzenJA.Checked = beitragsZahlungsdauerKuerzen;
            rdbBeitragsZahlungsdauerKuerzenNEIN.Checked = !beitragsZahlungsdauerKuerzen;
            // The list is rebuilt on every refresh, so it follows changes to the shorten option
            // without keeping stale entries.
            cbBeitragsZahlungsdauer.Items.Clear();

            if (beitragsZahlungsdauerKuerzen)
            {
                cbBeitragsZahlungsdauer.Enabled = true;
                // Offers whole years from 1 up to the years left between the calculation date and
                // the pension start. For example, with a calculation year of 2024 and a pension
                // start of 2040, it offers 1..16. If the pension starts in or before the
                // calculation year, the list stays empty.
                for ( var i = 1; i <= rentenbeginnJahr.getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(); i++)
                {
                    cbBeitragsZahlungsdauer.Items.Add(i);
                }

                // This assignment raises ValueChanged, which writes the same value back into
                // beitragsZahlungsdauer.
                cbBeitragsZahlungsdauer.Value = beitragsZahlungsdauer;
            }
            else
            {
                // The list was cleared above, so the disabled combo offers no entries.
                cbBeitragsZahlungsdauer.Enabled = false;
            }

            // Reads the button that was just set from assetGeaendert, so this branch follows the
            // field.
            if (rdbAssetAendernJa.Checked)
            {
                neAssetAktienfonds.ReadOnly = false;
                neAssetRentenfonds.ReadOnly = false;
                neAssetImmofonds.ReadOnly = false;
                neAssetLeben.ReadOnly = false;

                neAssetAktienfonds.TabStop = true;
                neAssetRentenfonds.TabStop = true;
                neAssetImmofonds.TabStop = true;
                neAssetLeben.TabStop = true;

                // With a null asset, the share and amount inputs keep whatever they showed before.
                if (asset != null)
                {
                    neAssetAktienfonds.Value = asset.getAnteilAktienfonds();
                    neAssetRentenfonds.Value = asset.getAnteilRentenfonds();
                    neAssetImmofonds.Value = asset.getAnteilOffeneImmobilienfonds();
                    neAssetLeben.Value = asset.getAnteilLebensversicherung();

                    // Each fund's monthly amount is the yearly sum times its share, divided by 12.
                    // For example, 2400 * 0.25 / 12 = 50.
                    neBeitragAktienfonds.Value = summeBeitraege*asset.getAnteilAktienfonds()/12;
                    neBeitragRentenfonds.Value = summeBeitraege*asset.getAnteilRentenfonds()/12;
                    neBeitragImmofonds.Value = summeBeitraege*asset.getAnteilOffeneImmobilienfonds()/12;
                    neBeitragLeben.Value = summeBeitraege*asset.getAnteilLebensversicherung()/12;

                    // Red means the shares add up to more than 100%, and green means exactly 100%.
                    // Below 100% the colour is not changed, so an earlier red or green stays in
                    // place.
                    if (asset.getKlassenSumme() > 1.0M)
                    {
                        setFarbe(Color.Red);
                    }
                    else if (asset.getKlassenSumme() == 1.0M)
                    {
                        setFarbe(Color.LightGreen);
                    }
                }
            }
            else
            {
                // Locks the share inputs and takes them out of the tab order while the default
                // allocation is on display.
                neAssetAktienfonds.ReadOnly = true;
                neAssetRentenfonds.ReadOnly = true;
                neAssetImmofonds.ReadOnly = true;
                neAssetLeben.ReadOnly = true;

                neAssetAktienfonds.TabStop = false;
                neAssetRentenfonds.TabStop = false;
                neAssetImmofonds.TabStop = false;
                neAssetLeben.TabStop = false;

                // When the allocation is not adjusted, the form shows the default allocation
                // read-only. The edited clone in asset is kept, but it is not displayed.
                neAssetAktienfonds.Value = assetOld.getAnteilAktienfonds();
                neAssetRentenfonds.Value = assetOld.getAnteilRentenfonds();
                neAssetImmofonds.Value = assetOld.getAnteilOffeneImmobilienfonds();
                neAssetLeben.Value = assetOld.getAnteilLebensversicherung();

                // Uses the same formula as the editable branch, the yearly sum times the share
                // divided by 12, but with the default shares.
                neBeitragAktienfonds.Value = summeBeitraege*assetOld.getAnteilAktienfonds()/12;
                neBeitragRentenfonds.Value = summeBeitraege*assetOld.getAnteilRentenfonds()/12;
                neBeitragImmofonds.Value = summeBeitraege*assetOld.getAnteilOffeneImmobilienfonds()/12;
                neBeitragLeben.Value = summeBeitraege*assetOld.getAnteilLebensversicherung()/12;
            }
        }

        /// <summary>
        /// Colours only the four share inputs. The amount inputs keep their look.
        /// </summary>
        private void setFarbe(Color color)
        {
            neAssetAktienfonds.Appearance.BackColor = color;
            neAssetRentenfonds.Appearance.BackColor = color;
            neAssetImmofonds.Appearance.BackColor = color;
            neAssetLeben.Appearance.BackColor = color;
        }

        #endregion

        #region ------------   Events ------------

        /// <summary>
        ///   Behandelt den Klick-Event des btnOk
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Nothing is copied here. The handlers have already updated the fields, and the caller
            // reads them through the get methods.
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        ///   Behandelt den Klick-Event des btnAbbrechen
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Only the result differs from OK. The fields still hold the edits, so the getters
            // return the edited values after Cancel too.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Converts the monthly input back to the yearly sum before refreshing. For example, 150 a
        /// month becomes 1800.
        /// </summary>
        private void neBeitragProMonat_Validated(object sender, EventArgs e)
        {
            // The refresh then also recomputes the four per-fund amounts from the new yearly sum.
            summeBeitraege = neBeitragProMonat.Value*12;
            fillGUI();
        }

        private void neBeitragsDynamik_Validated(object sender, EventArgs e)
        {
            var tmp = (decimal)neBeitragsDynamik.Value;

            // Negative increases become 0 without any notice. Values above 20% are capped at 0.2
            // after the user is told. Values are fractions, so 0.2 means 20%.
            if (tmp < 0)
            {
                beitragsDynamik = 0;
            }
            else if (tmp > .2M)
            {
                new CustomMessageBox("Die Beitragsdynamik darf 20% nicht übersteigen.", "Hinweis").ShowDialog();
                beitragsDynamik = .2M;
            }
            else
            {
                beitragsDynamik = tmp;
            }
            // The refresh writes the clamped value back into the input, so an entry of 0.35 ends
            // up showing 0.2.
            fillGUI();
        }

        /// <summary>
        /// Only the "ja" button is wired. The "nein" button reaches the same state because
        /// unchecking "ja" also raises this event.
        /// </summary>
        private void rdbAssetAendernJa_CheckedChanged(object sender, EventArgs e)
        {
            // Also fires when fillGUI itself changes the button, not only on user clicks.
            assetGeaendert = rdbAssetAendernJa.Checked;
            fillGUI();
        }

        private void neAssetAktienfonds_Validated(object sender, EventArgs e)
        {
            // Writes straight into the cloned asset. The sum check and colouring happen in
            // fillGUI. This assumes asset is not null.
            asset.setAnteilAktienfonds((decimal)neAssetAktienfonds.Value);
            fillGUI();
        }

        private void neAssetRentenfonds_Validated(object sender, EventArgs e)
        {
            // Same write-then-refresh pattern as neAssetAktienfonds_Validated, with the same need
            // for a non-null asset.
            asset.setAnteilRentenfonds((decimal)neAssetRentenfonds.Value);
            fillGUI();
        }

        private void neAssetImmofonds_Validated(object sender, EventArgs e)
        {
            // Same pattern again. The new share shows up in the colour check only after fillGUI
            // recomputes the class sum.
            asset.setAnteilOffeneImmobilienfonds((decimal)neAssetImmofonds.Value);
            fillGUI();
        }

        private void neAssetLeben_Validated(object sender, EventArgs e)
        {
            // Last of the four share handlers. Any one of them can push the sum above 100% and
            // turn all four inputs red.
            asset.setAnteilLebensversicherung((decimal)neAssetLeben.Value);
            fillGUI();
        }

        private void btnRechnerEinmalBeitrag_Click(object sender, EventArgs e)
        {
            // The per-fund one-off amounts live on the customer's scenario, not in this dialog's
            // fields. So this dialog's Cancel does not undo changes accepted in the sub-dialog.
            var form = new ErfassungEinmalBeitrag(
                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().getEinmalBeitrag(),
                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getVersorgungsWegRentenFonds().getEinmalBeitrag(),
                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getVersorgungsWegImmobilienFonds().getEinmalBeitrag(),
                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getVersorgungsWegKlassischeLebensversicherung().getEinmalBeitrag());

            // Modal with this form as owner, so this dialog waits until the sub-dialog closes.
            var result = form.ShowDialog(this);

            // All four amounts are written back only on OK. Cancel leaves the scenario as it was
            // before the sub-dialog opened.
            if (result == DialogResult.OK)
            {
                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds().setEinmalBeitrag(
                    form.Aktien);

                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getVersorgungsWegRentenFonds().setEinmalBeitrag(
                    form.Renten);

                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getVersorgungsWegImmobilienFonds().setEinmalBeitrag(
                    form.Immo);

                ((BRINONOSzenario)Kunde.getSzenario()).getEmpfehlungKapitalProdukte().getVersorgungsWegKlassischeLebensversicherung().setEinmalBeitrag(
                    form.Leben);
            }

            // Refreshes even after Cancel, so the total one-off field matches whatever the
            // scenario now holds.
            fillGUI();
        }

        private void cbBeitragsZahlungsdauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Hooked to ValueChanged despite the name. A cleared value or free text that matches
            // no listed year in the DropDown-style combo leaves the previous duration in place.
            if (cbBeitragsZahlungsdauer.Value is int)
            {
                // Reached both from user picks and from the assignment in fillGUI, which writes
                // back the value it just read.
                beitragsZahlungsdauer = (int)cbBeitragsZahlungsdauer.Value;
            }
        }

        /// <summary>
        /// As with the asset buttons, only "ja" is wired, and "nein" relies on the paired
        /// CheckedChanged raised on "ja".
        /// </summary>
        private void rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged(object sender, EventArgs e)
        {
            // Turning shortening off keeps beitragsZahlungsdauer as it is. Only the combo list is
            // emptied and disabled.
            beitragsZahlungsdauerKuerzen = rdbBeitragsZahlungsdauerKuerzenJA.Checked;
            fillGUI();
        }

        #endregion


        #region ------------ Designer Code ---------------------
        /// <summary>
        ///   Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Only the designer container is disposed here. The controls are released through the
            // base form.
            if (disposing && (components != null))
            {
                // The designer container is only created for components that need it, so it can be
                // null here.
                components.Dispose();
            }
            // Called whether or not disposing is true, so the base form's own cleanup always runs.
            base.Dispose(disposing);
        }

        /// <summary>
        ///   Required method for Designer support - do not modify the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(ErfassungKapitalProdukte));
            neBeitragProMonat = new CurrencyInput();
            neBeitragsDynamik = new PercentageInput();
            label1 = new UltraLabel();
            label2 = new UltraLabel();
            lblBeitragszahlungsdauer = new UltraLabel();
            grpBeitrag = new UltraGroupBox();
            pnlAsset = new UltraPanel();
            rdbAssetAendernNein = new RadioButton();
            rdbAssetAendernJa = new RadioButton();
            label7 = new UltraLabel();
            grpAssetAllocation = new UltraGroupBox();
            neBeitragLeben = new CurrencyInput();
            neAssetLeben = new PercentageInput();
            neBeitragImmofonds = new CurrencyInput();
            neAssetImmofonds = new PercentageInput();
            neBeitragRentenfonds = new CurrencyInput();
            neAssetRentenfonds = new PercentageInput();
            neBeitragAktienfonds = new CurrencyInput();
            neAssetAktienfonds = new PercentageInput();
            label6 = new UltraLabel();
            label5 = new UltraLabel();
            label4 = new UltraLabel();
            label3 = new UltraLabel();
            grpOptionen = new UltraGroupBox();
            cbBeitragsZahlungsdauer = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            btnRechnerEinmalBeitrag = new CalcButton();
            label8 = new UltraLabel();
            neEinmalBeitragGesamt = new CurrencyInput();
            rdbBeitragsZahlungsdauerKuerzenNEIN = new RadioButton();
            rdbBeitragsZahlungsdauerKuerzenJA = new RadioButton();
            label9 = new UltraLabel();
            pnlHeader.SuspendLayout();
            grpBeitrag.SuspendLayout();
            pnlAsset.SuspendLayout();
            grpAssetAllocation.SuspendLayout();
            grpOptionen.SuspendLayout();
            SuspendLayout();
            // 
            // pnlHeader
            // 
            pnlHeader.Size = new Size(433, 32);
            pnlHeader.TabIndex = 20;
            // 
            // lblTitel
            // 
            lblTitel.Size = new Size(81, 13);
            lblTitel.Text = "Kapitalprodukte";
            // 
            // btnAbbrechen
            // 
            btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            btnAbbrechen.Location = new Point(232, 480);
            btnAbbrechen.TabIndex = 10;
            btnAbbrechen.Click += btnAbbrechen_Click;
            // 
            // btnOk
            // 
            btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            btnOk.Location = new Point(106, 480);
            btnOk.TabIndex = 9;
            btnOk.Click += btnOk_Click;
            // 
            // neBeitragProMonat
            // 
            neBeitragProMonat.Location = new Point(235, 26);
            neBeitragProMonat.Name = "neBeitragProMonat";
            neBeitragProMonat.Size = new Size(170, 22);
            neBeitragProMonat.TabIndex = 0;
            neBeitragProMonat.Tag = null;
            neBeitragProMonat.Validated += neBeitragProMonat_Validated;
            // 
            // neBeitragsDynamik
            // 
            neBeitragsDynamik.Location = new Point(235, 26);
            neBeitragsDynamik.Name = "neBeitragsDynamik";
            neBeitragsDynamik.Size = new Size(170, 22);
            neBeitragsDynamik.TabIndex = 7;
            neBeitragsDynamik.Tag = null;
            neBeitragsDynamik.Validated += neBeitragsDynamik_Validated;
            // 
            // label1
            // 
            label1.Location = new Point(14, 26);
            label1.Name = "label1";
            label1.Size = new Size(170, 22);
            label1.TabIndex = 8;
            label1.Text = "Beitrag pro Monat";
            // 
            // label2
            // 
            label2.Location = new Point(14, 26);
            label2.Name = "label2";
            label2.Size = new Size(170, 22);
            label2.TabIndex = 9;
            label2.Text = "Beitragsdynamik";
            // 
            // lblBeitragszahlungsdauer
            // 
            lblBeitragszahlungsdauer.Location = new Point(14, 78);
            lblBeitragszahlungsdauer.Name = "lblBeitragszahlungsdauer";
            lblBeitragszahlungsdauer.Size = new Size(216, 23);
            lblBeitragszahlungsdauer.TabIndex = 34;
            lblBeitragszahlungsdauer.Text = "Beitragszahlungsdauer in Jahren ";
            // 
            // grpBeitrag
            // 
            grpBeitrag.Controls.Add(pnlAsset);
            grpBeitrag.Controls.Add(label1);
            grpBeitrag.Controls.Add(neBeitragProMonat);
            grpBeitrag.Location = new Point(8, 41);
            grpBeitrag.Name = "grpBeitrag";
            grpBeitrag.Size = new Size(414, 89);
            grpBeitrag.TabIndex = 0;
            grpBeitrag.TabStop = false;
            grpBeitrag.Text = "Beitrag im aktuellen Jahr";
            // 
            // pnlAsset
            // 
            pnlAsset.ClientArea.Controls.Add(rdbAssetAendernNein);
            pnlAsset.ClientArea.Controls.Add(rdbAssetAendernJa);
            pnlAsset.ClientArea.Controls.Add(label7);
            pnlAsset.Location = new Point(14, 52);
            pnlAsset.Name = "pnlAsset";
            pnlAsset.Size = new Size(391, 22);
            pnlAsset.TabIndex = 12;
            // 
            // rdbAssetAendernNein
            // 
            rdbAssetAendernNein.Location = new Point(345, 0);
            rdbAssetAendernNein.Name = "rdbAssetAendernNein";
            rdbAssetAendernNein.Size = new Size(52, 22);
            rdbAssetAendernNein.TabIndex = 11;
            rdbAssetAendernNein.TabStop = true;
            rdbAssetAendernNein.Text = "nein";
            // 
            // rdbAssetAendernJa
            // 
            rdbAssetAendernJa.Location = new Point(221, 0);
            rdbAssetAendernJa.Name = "rdbAssetAendernJa";
            rdbAssetAendernJa.Size = new Size(54, 22);
            rdbAssetAendernJa.TabIndex = 10;
            rdbAssetAendernJa.Text = "ja";
            rdbAssetAendernJa.CheckedChanged += rdbAssetAendernJa_CheckedChanged;
            // 
            // label7
            // 
            label7.Location = new Point(0, 0);
            label7.Name = "label7";
            label7.Size = new Size(191, 22);
            label7.TabIndex = 9;
            label7.Text = "Anpassung der Asset Allocation ?";
            // 
            // grpAssetAllocation
            // 
            grpAssetAllocation.Controls.Add(neBeitragLeben);
            grpAssetAllocation.Controls.Add(neAssetLeben);
            grpAssetAllocation.Controls.Add(neBeitragImmofonds);
            grpAssetAllocation.Controls.Add(neAssetImmofonds);
            grpAssetAllocation.Controls.Add(neBeitragRentenfonds);
            grpAssetAllocation.Controls.Add(neAssetRentenfonds);
            grpAssetAllocation.Controls.Add(neBeitragAktienfonds);
            grpAssetAllocation.Controls.Add(neAssetAktienfonds);
            grpAssetAllocation.Controls.Add(label6);
            grpAssetAllocation.Controls.Add(label5);
            grpAssetAllocation.Controls.Add(label4);
            grpAssetAllocation.Controls.Add(label3);
            grpAssetAllocation.Location = new Point(8, 136);
            grpAssetAllocation.Name = "grpAssetAllocation";
            grpAssetAllocation.Size = new Size(414, 136);
            grpAssetAllocation.TabIndex = 2;
            grpAssetAllocation.TabStop = false;
            grpAssetAllocation.Text = "Asset Allocation";
            // 
            // neBeitragLeben
            // 
            neBeitragLeben.Location = new Point(318, 104);
            neBeitragLeben.Name = "neBeitragLeben";
            neBeitragLeben.ReadOnly = true;
            neBeitragLeben.Size = new Size(87, 22);
            neBeitragLeben.TabIndex = 11;
            neBeitragLeben.TabStop = false;
            neBeitragLeben.Tag = null;
            // 
            // neAssetLeben
            // 
            neAssetLeben.Location = new Point(225, 104);
            neAssetLeben.Name = "neAssetLeben";
            neAssetLeben.Size = new Size(87, 22);
            neAssetLeben.TabIndex = 5;
            neAssetLeben.Tag = null;
            neAssetLeben.Validated += neAssetLeben_Validated;
            // 
            // neBeitragImmofonds
            // 
            neBeitragImmofonds.Location = new Point(318, 78);
            neBeitragImmofonds.Name = "neBeitragImmofonds";
            neBeitragImmofonds.ReadOnly = true;
            neBeitragImmofonds.Size = new Size(87, 22);
            neBeitragImmofonds.TabIndex = 9;
            neBeitragImmofonds.TabStop = false;
            neBeitragImmofonds.Tag = null;
            // 
            // neAssetImmofonds
            // 
            neAssetImmofonds.Location = new Point(225, 78);
            neAssetImmofonds.Name = "neAssetImmofonds";
            neAssetImmofonds.Size = new Size(87, 22);
            neAssetImmofonds.TabIndex = 4;
            neAssetImmofonds.Tag = null;
            neAssetImmofonds.Validated += neAssetImmofonds_Validated;
            // 
            // neBeitragRentenfonds
            // 
            neBeitragRentenfonds.Location = new Point(318, 52);
            neBeitragRentenfonds.Name = "neBeitragRentenfonds";
            neBeitragRentenfonds.ReadOnly = true;
            neBeitragRentenfonds.Size = new Size(87, 22);
            neBeitragRentenfonds.TabIndex = 7;
            neBeitragRentenfonds.TabStop = false;
            neBeitragRentenfonds.Tag = null;
            // 
            // neAssetRentenfonds
            // 
            neAssetRentenfonds.Location = new Point(225, 52);
            neAssetRentenfonds.Name = "neAssetRentenfonds";
            neAssetRentenfonds.Size = new Size(87, 22);
            neAssetRentenfonds.TabIndex = 3;
            neAssetRentenfonds.Tag = null;
            neAssetRentenfonds.Validated += neAssetRentenfonds_Validated;
            // 
            // neBeitragAktienfonds
            // 
            neBeitragAktienfonds.Location = new Point(318, 26);
            neBeitragAktienfonds.Name = "neBeitragAktienfonds";
            neBeitragAktienfonds.ReadOnly = true;
            neBeitragAktienfonds.Size = new Size(87, 22);
            neBeitragAktienfonds.TabIndex = 5;
            neBeitragAktienfonds.TabStop = false;
            neBeitragAktienfonds.Tag = null;
            // 
            // neAssetAktienfonds
            // 
            neAssetAktienfonds.Location = new Point(225, 26);
            neAssetAktienfonds.Name = "neAssetAktienfonds";
            neAssetAktienfonds.Size = new Size(87, 22);
            neAssetAktienfonds.TabIndex = 2;
            neAssetAktienfonds.Tag = null;
            neAssetAktienfonds.Validated += neAssetAktienfonds_Validated;
            // 
            // label6
            // 
            label6.Location = new Point(14, 104);
            label6.Name = "label6";
            label6.Size = new Size(179, 22);
            label6.TabIndex = 3;
            label6.Text = "Lebensversicherung";
            // 
            // label5
            // 
            label5.Location = new Point(14, 78);
            label5.Name = "label5";
            label5.Size = new Size(179, 22);
            label5.TabIndex = 2;
            label5.Text = "offene Immobilienfonds";
            // 
            // label4
            // 
            label4.Location = new Point(14, 52);
            label4.Name = "label4";
            label4.Size = new Size(179, 22);
            label4.TabIndex = 1;
            label4.Text = "Rentenfonds";
            // 
            // label3
            // 
            label3.Location = new Point(14, 26);
            label3.Name = "label3";
            label3.Size = new Size(179, 22);
            label3.TabIndex = 0;
            label3.Text = "Aktienfonds";
            // 
            // grpOptionen
            // 
            grpOptionen.Controls.Add(rdbBeitragsZahlungsdauerKuerzenNEIN);
            grpOptionen.Controls.Add(rdbBeitragsZahlungsdauerKuerzenJA);
            grpOptionen.Controls.Add(label9);
            grpOptionen.Controls.Add(cbBeitragsZahlungsdauer);
            grpOptionen.Controls.Add(btnRechnerEinmalBeitrag);
            grpOptionen.Controls.Add(label8);
            grpOptionen.Controls.Add(neEinmalBeitragGesamt);
            grpOptionen.Controls.Add(label2);
            grpOptionen.Controls.Add(neBeitragsDynamik);
            grpOptionen.Controls.Add(lblBeitragszahlungsdauer);
            grpOptionen.Location = new Point(8, 277);
            grpOptionen.Name = "grpOptionen";
            grpOptionen.Size = new Size(414, 139);
            grpOptionen.TabIndex = 7;
            grpOptionen.TabStop = false;
            grpOptionen.Text = "Optionen";
            // 
            // cbBeitragsZahlungsdauer
            // 
            cbBeitragsZahlungsdauer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            cbBeitragsZahlungsdauer.Location = new Point(235, 78);
            cbBeitragsZahlungsdauer.Name = "cbBeitragsZahlungsdauer";
            cbBeitragsZahlungsdauer.Size = new Size(170, 21);
            cbBeitragsZahlungsdauer.TabIndex = 297;
            cbBeitragsZahlungsdauer.ValueChanged += cbBeitragsZahlungsdauer_SelectedIndexChanged;
            // 
            // btnRechnerEinmalBeitrag
            // 
            btnRechnerEinmalBeitrag.BackColor = Color.Blue;
            btnRechnerEinmalBeitrag.ForeColor = Color.Blue;
            btnRechnerEinmalBeitrag.Location = new Point(211, 104);
            btnRechnerEinmalBeitrag.Name = "btnRechnerEinmalBeitrag";
            btnRechnerEinmalBeitrag.Size = new Size(22, 22);
            btnRechnerEinmalBeitrag.TabIndex = 296;
            btnRechnerEinmalBeitrag.TabStop = false;
            btnRechnerEinmalBeitrag.Tag = "calcButton";
            btnRechnerEinmalBeitrag.Click += btnRechnerEinmalBeitrag_Click;
            // 
            // label8
            // 
            label8.Location = new Point(14, 104);
            label8.Name = "label8";
            label8.Size = new Size(154, 22);
            label8.TabIndex = 36;
            label8.Text = "zusätzlicher Einmalbeitrag";
            // 
            // neEinmalBeitragGesamt
            // 
            neEinmalBeitragGesamt.Location = new Point(235, 104);
            neEinmalBeitragGesamt.Name = "neEinmalBeitragGesamt";
            neEinmalBeitragGesamt.ReadOnly = true;
            neEinmalBeitragGesamt.Size = new Size(170, 22);
            neEinmalBeitragGesamt.TabIndex = 35;
            neEinmalBeitragGesamt.TabStop = false;
            neEinmalBeitragGesamt.Tag = null;
            // 
            // rdbBeitragsZahlungsdauerKuerzenNEIN
            // 
            rdbBeitragsZahlungsdauerKuerzenNEIN.Location = new Point(318, 52);
            rdbBeitragsZahlungsdauerKuerzenNEIN.Name = "rdbBeitragsZahlungsdauerKuerzenNEIN";
            rdbBeitragsZahlungsdauerKuerzenNEIN.Size = new Size(50, 22);
            rdbBeitragsZahlungsdauerKuerzenNEIN.TabIndex = 300;
            rdbBeitragsZahlungsdauerKuerzenNEIN.TabStop = true;
            rdbBeitragsZahlungsdauerKuerzenNEIN.Text = "nein";
            // 
            // rdbBeitragsZahlungsdauerKuerzenJA
            // 
            rdbBeitragsZahlungsdauerKuerzenJA.Location = new Point(235, 52);
            rdbBeitragsZahlungsdauerKuerzenJA.Name = "rdbBeitragsZahlungsdauerKuerzenJA";
            rdbBeitragsZahlungsdauerKuerzenJA.Size = new Size(50, 22);
            rdbBeitragsZahlungsdauerKuerzenJA.TabIndex = 299;
            rdbBeitragsZahlungsdauerKuerzenJA.TabStop = true;
            rdbBeitragsZahlungsdauerKuerzenJA.Text = "ja";
            rdbBeitragsZahlungsdauerKuerzenJA.CheckedChanged += rdbBeitragsZahlungsdauerKuerzenJA_CheckedChanged;
            // 
            // label9
            // 
            label9.Location = new Point(14, 52);
            label9.Name = "label9";
            label9.Size = new Size(219, 22);
            label9.TabIndex = 298;
            label9.Text = "Beitragszahlungsdauer abkürzen?";
            // 
            // ErfassungKapitalProdukte
            // 
            AutoScaleMode = AutoScaleMode.None;
            ClientSize = new Size(433, 509);
            Controls.Add(grpOptionen);
            Controls.Add(grpAssetAllocation);
            Controls.Add(grpBeitrag);
            Name = "ErfassungKapitalProdukte";
            Text = "Beitrag";
            Titel = "Kapitalprodukte";
            Controls.SetChildIndex(pnlHeader, 0);
            Controls.SetChildIndex(btnAbbrechen, 0);
            Controls.SetChildIndex(btnOk, 0);
            Controls.SetChildIndex(grpBeitrag, 0);
            Controls.SetChildIndex(grpAssetAllocation, 0);
            Controls.SetChildIndex(grpOptionen, 0);
            pnlHeader.ResumeLayout(false);
            pnlHeader.PerformLayout();
            grpBeitrag.ResumeLayout(false);
            pnlAsset.ResumeLayout(false);
            grpAssetAllocation.ResumeLayout(false);
            grpOptionen.ResumeLayout(false);
            ResumeLayout(false);
        }
        #endregion
    }
}
