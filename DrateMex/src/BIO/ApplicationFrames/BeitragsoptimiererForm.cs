/*
 * Lets the user spread one total contribution across up to four insurance products and shows, per
 * product, the benefit that results and the coverage gap left. The constructor picks the products
 * from the customer's scenario, builds one BeitragLeistungData row each in beitragsOptimum1,
 * colors the rows and sets the starting total. Edits in the control raise ValuesChangedEvent. The
 * handler recomputes each implemented product's benefit, recolors every row and writes the new
 * total back to the field. Editing the total field pushes a new amount into the control. All of
 * this works on the same Beitraege rows, which the print report also reads.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DrateMex.BIO.ApplicationFrames.BeitragsErfassung;
using DrateMex.BIO.CustomControls.Beitragsoptimierer;
using EvnoTo.BIO;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using ZaldeNor.GRV.Input;
using Common_Base.Application;
using Common_Base.Print;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.UserConfig;
using EvraRia.Collection;
using EvraRia.Drawing;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using DrateMex.BIO.Print;
using Infragistics.Win;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;

#endregion

namespace DrateMex.BIO.ApplicationFrames
{
    /// <summary>
    /// Dialog built on UIDetailmasken. pnlHeader, lblTitel, btnOk, btnAbbrechen and Kunde are not
    /// declared here, so they come from the base class.
    /// </summary>
    public class BeitragsoptimiererForm : UIDetailmasken
    {
        #region Private Data Members

        /// <summary>
        /// Assigned only in the constructor as the starting total. Later totals live in the input
        /// field.
        /// </summary>
        private readonly decimal betragZuverteilenGesamt;
        /// <summary>
        /// Read once from Kunde in the constructor. setBalkenFarbe and the change handler later use
        /// it to reach the products, settings and EU implementation.
        /// </summary>
        private readonly BIOSzenario szenario;
        /// <summary>
        /// True only while txtVerfuegbarerBeitrag_Validated is pushing a value into the control.
        /// </summary>
        private bool suspendValidatedEvent;
        /// <summary>
        /// Holds the products that passed the traffic-light filter, in the order SKV, BUS, GFV,
        /// RLS. It is used only while the constructor builds the rows.
        /// </summary>
        private readonly ListJN<ILebensversicherungVALBEREL> versicherungen = new ListJN<ILebensversicherungVALBEREL>();
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Owns the Beitraege row list, which is the state every handler in this form reads and
        /// changes.
        /// </summary>
        internal BeitragsOptimum beitragsOptimum1;
        protected CurrencyInput txtVerfuegbarerBeitrag;
        private UltraLabel label2;
        private RadioButton rbProzent;
        private RadioButton rbBeitrag;
        private UltraLabel label3;
        private PrintButton printButton1;
        public UltraButton btnLegendePfeileFarbe;
        protected InfoButton btnInfo;

        #endregion

        #region Constructors

        /// <summary>
        /// InitializeComponent must run first, because every control field used below is created
        /// there.
        /// </summary>
        public BeitragsoptimiererForm()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            btnLegendePfeileFarbe.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Buch.png");
            // The cast throws if the scenario is not a BIOSzenario.
            szenario = (BIOSzenario)Kunde.getSzenario();
            // Indices 0, 3, 2 and 6 of the suitability list map to SKV, BUS, GFV and RLS. A GRAU
            // entry leaves the product out. The add order here sets the row order.
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0) != Ampel.Grau)
            {
                versicherungen.add(szenario.getSKV());
            }
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) != Ampel.Grau)
            {
                versicherungen.add(szenario.getBUS());
            }
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) != Ampel.Grau)
            {
                versicherungen.add(szenario.getGFV());
            }
            if (szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6) != Ampel.Grau)
            {
                versicherungen.add(szenario.getRLS());
            }
            // GRV-Leistungen
            IInputGRV inputGRV = new InputGRV(Kunde, Common_Base_Calc.Types.Enums.VIPA.MAIN);
            // The statutory pension output is computed once. Its three values feed both the
            // existing and the open coverage of every product.
            var outputGRV = new GRVService(inputGRV).getOutputGRV();
            foreach (var versicherung in versicherungen)
            {
                // One row per included product. Key decides which entry form and starting light
                // the row gets below.
                var bld = new BeitragLeistungData
                {
                    Text = versicherung.getTextShort(),
                    Key = versicherung.getKey(),
                    MaxValue = versicherung.getMaxBeitrag(),
                    MinValue = versicherung.getMinBeitrag(),
                    GewuenschteAbsicherung = versicherung.getGewuenschteVersicherungssumme(),
                    BestehendeAbsicherung =
                        versicherung.getBestehendeAbsicherungGesamt(outputGRV.getVolleErwerbsminderungsrente(),
                            outputGRV.getTeilweiseErwerbsminderungsrente(), outputGRV.getRentenhoeheteilweiseBU()),
                    OffeneAbsicherung =
                        versicherung.getOffeneAbsicherungCL(outputGRV.getVolleErwerbsminderungsrente(),
                            outputGRV.getTeilweiseErwerbsminderungsrente(), outputGRV.getRentenhoeheteilweiseBU()),
                    IstLeistungMonatswert = versicherung.isProduktMitMonatlicherLeistung(),
                    Umsetzung = versicherung.isUmsetzen(),
                    ILebensversicherungVALBEREL = versicherung
                };

                // These indices must match the inclusion checks above, or a row starts with
                // another product's traffic light.
                switch (bld.Key)
                {
                    case "BUS":
                        bld.CalcButtonForm = typeof (Erfassung_BUS);
                        bld.AmpelAtStartup = szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3);
                        break;
                    case "GFV":
                        bld.CalcButtonForm = typeof (Erfassung_GFV);
                        bld.AmpelAtStartup = szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2);
                        break;
                    case "SKV":
                        bld.CalcButtonForm = typeof (Erfassung_SKV);
                        bld.AmpelAtStartup = szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0);
                        break;
                    case "RLS":
                        bld.CalcButtonForm = typeof(Erfassung_RLS);
                        bld.AmpelAtStartup = szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6);
                        break;
                }

                // Implemented products start from their stored contribution and benefit.
                if (versicherung.isUmsetzen())
                {
                    bld.AktuellerBeitrag = versicherung.getBeitrag();
                    bld.AktuelleLeistung = versicherung.getLeistung();
                }
                else
                {
                    bld.AktuelleLeistung = 0;
                    bld.AktuellerBeitrag = 0;
                    // Rows not being implemented start at zero contribution and benefit and are
                    // locked against redistribution.
                    bld.Locked = true;
                }
                // Rows are appended in the same order as versicherungen, so the control shows SKV,
                // BUS, GFV, RLS, skipping any product that was left out.
                beitragsOptimum1.Beitraege.Add(bld);
            }
            // Colors are set only after all rows are in Beitraege, because setBalkenFarbe looks up
            // other rows by key.
            foreach (var beitragLeistungData in beitragsOptimum1.Beitraege)
            {
                setBalkenFarbe(beitragLeistungData);
                // The starting total is the sum of current contributions. Rows not being
                // implemented add 0.
                betragZuverteilenGesamt += beitragLeistungData.AktuellerBeitrag;
            }
            // Example: SKV at 100 and BUS at 50 implemented, GFV not implemented, gives a starting
            // total of 150 in the field and the control.
            txtVerfuegbarerBeitrag.Value = betragZuverteilenGesamt;
            beitragsOptimum1.InitializeBeitragsControl(0, betragZuverteilenGesamt, true);
            // The handler is attached only after the control is initialized, so the initial setup
            // is not routed through the recalculation below.
            beitragsOptimum1.ValuesChangedEvent += beitragsOptimum1_ValuesChangedEvent;
        }

        #endregion

        #region controls event handlers

        private void btnOk_Click(object sender, EventArgs e)
        {
            // OK only sets the dialog result. Rows were already changed in place while the user
            // edited.
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Runs when the user leaves the total field with a changed or unchanged value.
        /// </summary>
        private void txtVerfuegbarerBeitrag_Validated(object sender, EventArgs e)
        {
            // The flag blocks re-entry while the new total is pushed into the control, since
            // SetWertZuVerteilen may cause this field to validate again.
            if (!suspendValidatedEvent)
            {
                suspendValidatedEvent = true;
                // Convert.ToDecimal turns a null Value into 0, so a cleared field distributes 0.
                decimal beitrag = Convert.ToDecimal(txtVerfuegbarerBeitrag.Value);
                beitragsOptimum1.SetWertZuVerteilen(beitrag);
                suspendValidatedEvent = false;
            }
        }

        /// <summary>
        /// Wired to both radio buttons. rbBeitrag starts checked, so the absolute display is the
        /// initial choice.
        /// </summary>
        private void rbBeitrag_CheckedChanged(object sender, EventArgs e)
        {
            foreach (var data in beitragsOptimum1.Beitraege)
            {
                // Both radio buttons share this handler, so it runs for the one being unchecked as
                // well. Reading rbProzent gives the same result each time.
                data.DisplayMode = rbProzent.Checked ? DisplayModeBOPT.Percentage : DisplayModeBOPT.Absolute;
            }
            // The control is redrawn only once, after every row has its new mode.
            beitragsOptimum1.RefreshUI();
        }
        #endregion

        #region Print

        /// <summary>
        /// Builds a document view from the rows as they are now and opens it modally.
        /// </summary>
        private void printButton1_Click(object sender, EventArgs e)
        {
            // The report gets the current rows, including benefits, gaps and lights from the last
            // recalculation.
            var doc = new DokumentenAnsichtDOC("Beitragsoptimierung ", new TXTextGenReportBOPT(beitragsOptimum1.Beitraege, true), true, false);
            if (doc != null)
            {
                // The cover sheet and graphic color are copied from the user configuration into
                // the shared print settings before the dialog opens, so the report uses them.
                PrintSettings.getInstance().setDeckblattVariante(UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
                PrintSettings.getInstance().setGrafikfarbe(UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
                // The file name is built from the customer's name and first name plus the
                // calculation date.
                doc.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Beitragsoptimierung_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
                doc.ShowDialog(this);
            }
        }
        /// <summary>
        /// Wired to btnLegendePfeileFarbe, not to a print button. It opens the legend modally with
        /// no owner.
        /// </summary>
        private void printButton2_Click(object sender, EventArgs e)
        {
            new BeitragsoptimiererLegendeForm().ShowDialog();
        }
        #endregion
        /// <summary>
        /// Opens the info text stored under the key InfoBOPTGesamtbeitrag.
        /// </summary>
        private void btnInfo_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBOPTGesamtbeitrag", "Gesamtbeitrag", "Info");
        }
        #region Standard Code

        protected override void OnLoad(EventArgs e)
        {
            // The bars are drawn with the data filled in by the constructor before the base load
            // runs.
            beitragsOptimum1.RefreshUI();
            base.OnLoad(e);
        }

        #endregion

        #region Helpers

        /// <summary>
        /// Computes the gap left after this row's benefit, and for BUS and GFV after the other
        /// product's benefit too. It rates the gap with AbwuenscheLuecke.getAmpel and stores the
        /// light, the gap and a bar color on the row. The BUS and GFV cases read the other row's
        /// current benefit, so every benefit must be up to date first.
        /// </summary>
        private void setBalkenFarbe(BeitragLeistungData bld)
        {
            var color = Color.Gray;
            // Remaining gap = wished − existing − current benefit, e.g. 2000 − 800 − 500 = 700.
            // The BUS and GFV cases below reduce it further before it is clamped.
            var luecke = bld.GewuenschteAbsicherung - bld.BestehendeAbsicherung - bld.AktuelleLeistung;
            switch (bld.Key)
            {
                case "BUS":
                    // Under this setting, the GFV benefit also counts against the BUS gap.
                    if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsminderungsrente)
                    {
                        // Example: gap 700 with a GFV benefit of 300 leaves 400. If GFV was left
                        // out, getAktuelleLeistung returns 0 and the gap stays 700.
                        luecke -= getAktuelleLeistung("GFV");
                    }
                    break;
                case "GFV":
                    // GFV always counts the current BUS benefit. It also counts the implemented EU
                    // sum when EU is being implemented.
                    luecke -= getAktuelleLeistung("BUS");
                    // The EU sum is subtracted only for GFV and only when EU is being implemented.
                    if (szenario.getUmsetzungEu().isUmsetzen())
                    {
                        luecke -= szenario.getUmsetzungEu().getUmgesetzteVersicherungssumme();
                    }
                    break;
            }
            // Benefits can exceed the wished coverage, so the gap is floored at 0 before rating.
            if (luecke < 0)
            {
                // Example: wished 2000, existing 800, GFV benefit 1500, BUS benefit 0 gives −300,
                // which is stored and rated as 0.
                luecke = 0;
            }
            // The new light depends on the starting light, the remaining gap and the wished
            // coverage. The result and the gap are stored on the row for the report.
            var ampelAfter = AbwuenscheLuecke.getAmpel(bld.AmpelAtStartup, luecke, bld.GewuenschteAbsicherung);
            bld.AmpelNachUmsetzung = ampelAfter;
            bld.LueckeNachUmsetzung = luecke;
            // Any other light, including GRAU, keeps the gray bar.
            switch (ampelAfter)
            {
                case Ampel.Gruen:
                    color = Color.LimeGreen;
                    break;
                case Ampel.Gelb:
                    color = Color.Yellow;
                    break;
                case Ampel.Rot:
                    color = Color.Red;
                    break;
                case Ampel.DunkelRot:
                    color = Color.DarkRed;
                    break;
            }
            bld.Color = color;
        }

        /// <summary>
        /// Returns 0 when no row has the key, e.g. a product left out because its light was GRAU.
        /// Only the first match counts.
        /// </summary>
        private decimal getAktuelleLeistung(string key)
        {
            decimal leistung = 0;
            foreach (var beitragLeistungData in beitragsOptimum1.Beitraege)
            {
                // The key match is exact and case-sensitive, so a key must be written exactly as
                // the rows carry it.
                if ( key.Equals(beitragLeistungData.Key))
                {
                    leistung = beitragLeistungData.AktuelleLeistung;
                    break;
                }
            }
            return leistung;
        }
        #endregion

        #region beitragsOptimum1_ValuesChangedEvent
        /// <summary>
        /// Handles ValuesChangedEvent. It sums the contributions of implemented rows and recomputes
        /// their benefits in a first pass. It recolors all rows in a second pass. Finally it syncs
        /// the total field and redraws.
        /// </summary>
        private void beitragsOptimum1_ValuesChangedEvent(object sender, IList<BeitragLeistungData> beitraege)
        {
            // Only implemented rows add to the total. Example: SKV 120 and BUS 80 implemented plus
            // a locked GFV row give 200.
            decimal beitrag = 0;
            foreach (var bld in beitraege)
            {
                // Rows not being implemented are left out of the total and keep their benefit
                // unchanged.
                if (bld.Umsetzung)
                {
                    beitrag += bld.AktuellerBeitrag;
                    // A key other than these four adds to the total but keeps its old benefit.
                    switch (bld.Key)
                    {
                        case "SKV":
                            // Each product turns the contribution into a benefit itself. Only the
                            // four keys here are recalculated.
                            bld.AktuelleLeistung = szenario.getSKV().berechneLeistung(bld.AktuellerBeitrag);
                            break;
                        case ("RLS"):
                            bld.AktuelleLeistung = szenario.getRLS().berechneLeistung(bld.AktuellerBeitrag);
                            break;
                        case "BUS":
                            bld.AktuelleLeistung = szenario.getBUS().berechneLeistung(bld.AktuellerBeitrag);
                            break;
                        case "GFV":
                            bld.AktuelleLeistung = szenario.getGFV().berechneLeistung(bld.AktuellerBeitrag);
                            break;
                    }
                }
            }
            // Colors are set in a second pass, after every benefit is recalculated. The BUS and
            // GFV gaps read each other's current benefit through getAktuelleLeistung.
            foreach (var bld in beitraege)
            {
                // Locked rows are recolored as well, because their gap can depend on another row's
                // new benefit.
                setBalkenFarbe(bld);
            }
            // The total is written back only when it differs. This keeps the field and the control
            // from updating each other endlessly.
            if (txtVerfuegbarerBeitrag.Value != beitrag)
            {
                txtVerfuegbarerBeitrag.Value =beitrag;
                // The control gets the same total as the field, so the amount to distribute
                // matches the sum of implemented contributions.
                beitragsOptimum1.SetWertZuVerteilen(beitrag);
            }
            // The redraw runs whether or not the total changed, so new benefits and colors always
            // show.
            beitragsOptimum1.RefreshUI();
        }
        #endregion

        #region Designer

        /// <summary>
        /// Releases the designer component container before the base dispose runs.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates and places the controls and wires their events. Both radio buttons go to
        /// rbBeitrag_CheckedChanged, the legend button to printButton2_Click, and Validated on the
        /// total field to txtVerfuegbarerBeitrag_Validated. It also sets the control's MinValue to
        /// 0 and MaxValue to 1000. The handler for the control's own change event is attached
        /// later, in the constructor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.txtVerfuegbarerBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.rbProzent = new System.Windows.Forms.RadioButton();
            this.rbBeitrag = new System.Windows.Forms.RadioButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            printButton1 = new Common_UI.ButtonControls.PrintButton();
            beitragsOptimum1 = new DrateMex.BIO.CustomControls.Beitragsoptimierer.BeitragsOptimum();
            btnLegendePfeileFarbe = new UltraButton();
            btnInfo = new Common_UI.ButtonControls.InfoButton();
            ((System.ComponentModel.ISupportInitialize)(this.txtVerfuegbarerBeitrag)).BeginInit();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(928, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(95, 13);
            this.lblTitel.Text = "Beitrags-Optimierer";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(480, 638);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(354, 638);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // txtVerfuegbarerBeitrag
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.txtVerfuegbarerBeitrag.Appearance = appearance3;
            this.txtVerfuegbarerBeitrag.AutoSize = false;
            this.txtVerfuegbarerBeitrag.Location = new System.Drawing.Point(170, 46);
            this.txtVerfuegbarerBeitrag.Name = "txtVerfuegbarerBeitrag";
            this.txtVerfuegbarerBeitrag.PromptChar = ' ';
            this.txtVerfuegbarerBeitrag.Size = new System.Drawing.Size(96, 22);
            this.txtVerfuegbarerBeitrag.TabIndex = 33;
            this.txtVerfuegbarerBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.txtVerfuegbarerBeitrag.Validated += new System.EventHandler(this.txtVerfuegbarerBeitrag_Validated);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 46);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(114, 22);
            this.label2.TabIndex = 35;
            this.label2.Tag = "labelBold";
            this.label2.Text = "Gesamtbeitrag:";
            // 
            // rbProzent
            // 
            this.rbProzent.Location = new System.Drawing.Point(820, 46);
            this.rbProzent.Name = "rbProzent";
            this.rbProzent.Size = new System.Drawing.Size(80, 22);
            this.rbProzent.TabIndex = 38;
            this.rbProzent.Text = "in %";
            this.rbProzent.CheckedChanged += new System.EventHandler(this.rbBeitrag_CheckedChanged);
            // 
            // rbBeitrag
            // 
            this.rbBeitrag.Checked = true;
            this.rbBeitrag.Location = new System.Drawing.Point(752, 46);
            this.rbBeitrag.Name = "rbBeitrag";
            this.rbBeitrag.Size = new System.Drawing.Size(62, 22);
            this.rbBeitrag.TabIndex = 37;
            this.rbBeitrag.TabStop = true;
            this.rbBeitrag.Text = "in €";
            this.rbBeitrag.CheckedChanged += new System.EventHandler(this.rbBeitrag_CheckedChanged);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(351, 46);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(395, 22);
            this.label3.TabIndex = 39;
            this.label3.Text = "Verteilung des Gesamtbeitrags auf einzelne Vorsorgebausteine:";
            // 
            // printButton1
            // 
            this.printButton1.BackColor = System.Drawing.Color.Violet;
            this.printButton1.ForeColor = System.Drawing.Color.Violet;
            this.printButton1.Location = new System.Drawing.Point(812, 638);
            this.printButton1.Name = "printButton1";
            this.printButton1.Size = new System.Drawing.Size(96, 25);
            this.printButton1.TabIndex = 40;
            this.printButton1.TabStop = false;
            this.printButton1.Tag = "printButtonBig";
            this.printButton1.Text = "Drucken";
            this.printButton1.Click += new System.EventHandler(this.printButton1_Click);
            // 
            // beitragsOptimum1
            // 
            this.beitragsOptimum1.BackColor = System.Drawing.Color.White;
            this.beitragsOptimum1.Location = new System.Drawing.Point(12, 95);
            this.beitragsOptimum1.MaxValue = new decimal(new int[] {
            1000,
            0,
            0,
            0});
            this.beitragsOptimum1.MinValue = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.beitragsOptimum1.Name = "beitragsOptimum1";
            this.beitragsOptimum1.Size = new System.Drawing.Size(894, 506);
            this.beitragsOptimum1.Style = null;
            this.beitragsOptimum1.TabIndex = 32;
            this.beitragsOptimum1.Tag = "Ignore";
            // 
            // btnLegendePfeileFarbe
            // 
            this.btnLegendePfeileFarbe.BackColor = System.Drawing.Color.White;
            this.btnLegendePfeileFarbe.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnLegendePfeileFarbe.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.btnLegendePfeileFarbe.ForeColor = System.Drawing.Color.Black;
            this.btnLegendePfeileFarbe.Location = new System.Drawing.Point(687, 638);
            this.btnLegendePfeileFarbe.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnLegendePfeileFarbe.Name = "btnLegendePfeileFarbe";
            this.btnLegendePfeileFarbe.Size = new System.Drawing.Size(112, 25);
            this.btnLegendePfeileFarbe.TabIndex = 313;
            this.btnLegendePfeileFarbe.TabStop = false;
            this.btnLegendePfeileFarbe.Tag = "buttonDefault";
            this.btnLegendePfeileFarbe.Text = "Legende";
            this.btnLegendePfeileFarbe.Click += new System.EventHandler(this.printButton2_Click);
            // 
            // btnInfo
            // 
            this.btnInfo.BackColor = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(142, 46);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 314;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // BeitragsoptimiererForm
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(928, 667);
            this.Controls.Add(this.btnInfo);
            this.Controls.Add(this.btnLegendePfeileFarbe);
            this.Controls.Add(printButton1);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.rbProzent);
            this.Controls.Add(this.rbBeitrag);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.txtVerfuegbarerBeitrag);
            this.Controls.Add(this.beitragsOptimum1);
            this.Name = "BeitragsoptimiererForm";
            this.Text = "Beitrags-Optimierer";
            this.Titel = "Beitrags-Optimierer";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.beitragsOptimum1, 0);
            this.Controls.SetChildIndex(this.txtVerfuegbarerBeitrag, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.rbBeitrag, 0);
            this.Controls.SetChildIndex(this.rbProzent, 0);
            this.Controls.SetChildIndex(this.label3, 0);
            this.Controls.SetChildIndex(printButton1, 0);
            this.Controls.SetChildIndex(this.btnLegendePfeileFarbe, 0);
            this.Controls.SetChildIndex(this.btnInfo, 0);
            ((System.ComponentModel.ISupportInitialize)(this.txtVerfuegbarerBeitrag)).EndInit();
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
