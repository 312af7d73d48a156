/*
 * Shows a client's monthly sick-pay cover in a Windows Forms control: net income or desired cover,
 * statutory sick pay, existing daily-benefit cover and the remaining gap, plus a 3D stacked chart
 * of these values. setData must run first. It loads the scenario into bioSzenario, sets label
 * texts and editability from the tax status and occupation group, then calls fillGUI. fillGUI
 * copies scenario values into the inputs and rebuilds the chart table. Each of the three Validated
 * handlers writes its field back into the scenario and calls fillGUI. The gap is therefore always
 * read back from the scenario, never computed here, and the updating flag shared between these
 * methods keeps fillGUI from re-entering.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_Base.Charting;
using Common_Base.Charting.CylinderStackColumnChart3D;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.BIO.Model.SzenarioDaten;
using DrateMex.BIO.ApplicationFrames.BiometrischeRisiken;
using DrateMex.BIO.Components.InfoKrankheitsfall;

namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    public class KrankentagegeldAbsicherung : UIBasisControl
    {
        /// <summary>
        /// Null until setData runs; fillGUI and every Validated handler dereference it.
        /// </summary>
        private BIOSzenario bioSzenario;
        private bool updating;
        private System.ComponentModel.IContainer components;

        private Common_UI.Components.Input.CurrencyInput neLuecke;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherung;
        private Common_UI.Components.Input.CurrencyInput neKrankengeldNetto;
        private Common_UI.Components.Input.CurrencyInput neNettogehaltBekannt;
        private UltraLabel label1;
        private UltraLabel label3;
        private UltraLabel label4;
        private UltraLabel lblNetto;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraPanel pnlEmpfAbSumme;
        private Infragistics.Win.Misc.UltraPanel pnlRest;
        private Common_UI.ButtonControls.DetailButton btnDetailLaengereKrankheit;
        private UltraLabel lblDetailLaengereKrankheit;
        private Common_UI.ButtonControls.InfoButton infoAbsicherungsbedarfStExistenzminimum;
        private CylinderStackColumnChart3DKrankentagegeld cylinderStackColumnChart3DKrankentagegeld1;
        /// <summary>
        /// Small colour marker placed beside the gap field; setData colours it once, and fillGUI
        /// leaves it unchanged.
        /// </summary>
        private VorsorgeFarbe vfKTG;

        /// <summary>
        /// Name of the first chart column: "Nettogehalt" for wage-tax payers, otherwise
        /// "Nettoeinkommen", as chosen in setData.
        /// </summary>
        private String lblNetto2 = String.Empty;
        private LegendePfeile legende1;

        /// <summary>
        /// Only builds and styles the controls; no data is loaded, so setData has to be called
        /// before fillGUI or any input handler can run.
        /// </summary>
        public KrankentagegeldAbsicherung()
        {
            InitializeComponent();
            setVisualStyle();

            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Loads the client's scenario, sets labels and editability by tax status and occupation
        /// group, then fills the screen.
        /// </summary>
        public void setData()
        {
            // Must run before fillGUI, which reads bioSzenario without a null check.
            bioSzenario = (BIOSzenario)Kunde.getSzenario();

            // Wage-tax payers see their net salary read-only. Everyone else enters a desired
            // monthly cover and gets the info button for it, which InitializeComponent creates
            // hidden.
            if (Kunde.getInteressent().isLohnsteuerpflichtig())
            {
                neNettogehaltBekannt.ReadOnly = true;
                lblNetto.Text = "Ihr derzeitiges Nettogehalt p.M.";
                lblNetto2 = "Nettogehalt";
            }
            else
            {
                lblNetto.Text = "Ihr gewünschter Absicherungsbedarf p.M.";
                lblNetto2 = "Nettoeinkommen";
                neNettogehaltBekannt.ReadOnly = false;
                infoAbsicherungsbedarfStExistenzminimum.Visible = true;
            }

            // The detail button for longer illness is only offered to students.
            lblDetailLaengereKrankheit.Visible = Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.Student;
            btnDetailLaengereKrankheit.Visible = lblDetailLaengereKrankheit.Visible;
            // Read-only fields are taken out of the tab order so keyboard navigation only stops on
            // editable values.
            neNettogehaltBekannt.TabStop = !neNettogehaltBekannt.ReadOnly;

            // Index 5 of this list is taken as the suitability entry that colours the gap marker.
            vfKTG.setLegendenFarbe(bioSzenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(5));

            fillGUI();
        }

        public override void fillGUI()
        {
            // fillGUI writes every input's Value, and the Validated handlers call fillGUI again;
            // the flag stops that nested refresh from re-entering. It is only reset at the end, so
            // an exception midway leaves further refreshes skipped.
            if (updating)
                return;

            updating = true;

            // When statutory sick pay is not editable, the computed value is shown; otherwise the
            // value entered for the current year is shown and can be changed.
            if (!bioSzenario.getKrankentagegeld().isEnabledGesetzlKrankengeldNetto())
            {
                // The computed statutory value is shown here; anything typed into this field
                // earlier stays stored in the scenario but is not displayed in this state.
                neKrankengeldNetto.Value = bioSzenario.getKrankentagegeld().getGesetzlKrankengeldNetto();
                neKrankengeldNetto.ReadOnly = true;
            }
            else
            {
                neKrankengeldNetto.Value = bioSzenario.getKrankentagegeld().getGesetzlKrankengeldNettoAktuellesJahrEingegeben();
                neKrankengeldNetto.ReadOnly = false;
            }

            neKrankengeldNetto.TabStop = !neKrankengeldNetto.ReadOnly;

            // This overrides the ReadOnly state that setData derived from the tax status, so the
            // scenario's flag decides in the end.
            neNettogehaltBekannt.ReadOnly = !bioSzenario.getKrankentagegeld().isEnabledNettolohnAktuellesJahr();
            neNettogehaltBekannt.TabStop = !neNettogehaltBekannt.ReadOnly;
            neNettogehaltBekannt.Value = bioSzenario.getKrankentagegeld().getNettolohnBekannt();
            neBestehendeAbsicherung.Value = bioSzenario.getKrankentagegeld().getBestehendeAbsicherung();
            // The gap field has no handler of its own; it only changes when fillGUI reads the
            // scenario's value again after another field was stored.
            neLuecke.Value = bioSzenario.getKrankentagegeld().getOffeneAbsicherung();

            // A fresh table is built on every refresh, so no rows from a previous call remain in
            // the chart.
            DataTable dtDaten = new DataTable();
            // The first column's name comes from lblNetto2, which setData fills; called before
            // setData it is the empty string.
            dtDaten.Columns.Add(lblNetto2, typeof(decimal));
            dtDaten.Columns.Add("gesetzliches Krankengeld", typeof(decimal));
            dtDaten.Columns.Add("bestehende Krankentagegeldvorsorge", typeof(decimal));
            dtDaten.Columns.Add("Versorgungslücke", typeof(decimal));

            // Two stacked columns: the first holds only the net income or desired cover, the
            // second stacks statutory sick pay, existing cover and the gap, so both reach
            // comparable heights. Example: 2000 against 1400 + 300 + 300.
            dtDaten.Rows.Add(new object[] { neNettogehaltBekannt.Value, 0, 0, 0 });
            dtDaten.Rows.Add(new object[] { 0, neKrankengeldNetto.Value, neBestehendeAbsicherung.Value, neLuecke.Value });

            // The table is handed over before setChart is called, so the chart is rebuilt from the
            // values just written into the inputs.
            cylinderStackColumnChart3DKrankentagegeld1.setData(dtDaten);
            cylinderStackColumnChart3DKrankentagegeld1.setChart();

            updating = false;
        }

        /// <summary>
        /// Each edit goes into the scenario first, so fillGUI reads the recomputed gap back from
        /// it.
        /// </summary>
        private void neBestehendeAbsicherung_Validated(object sender, EventArgs e)
        {
            bioSzenario.getKrankentagegeld().setBestehendeAbsicherung(neBestehendeAbsicherung.Value);

            fillGUI();
        }

        /// <summary>
        /// Unlike the other two handlers, this one compares against the stored value before writing
        /// and refreshing.
        /// </summary>
        private void neNettogehalt_Validated(object sender, EventArgs e)
        {
            decimal wert = neNettogehaltBekannt.Value;

            // Skipping an unchanged value avoids writing it back and redrawing the chart every
            // time focus leaves this field.
            if (bioSzenario.getKrankentagegeld().getNettolohnBekannt() == wert)
                return;

            bioSzenario.getKrankentagegeld().setNettolohnBekannt(wert);

            fillGUI();
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            // Modal: ShowDialog blocks this control until the info window is closed.
            DrateMex.BIO.ApplicationFrames.BiometrischeRisiken.Krankentagegeld k = new DrateMex.BIO.ApplicationFrames.BiometrischeRisiken.Krankentagegeld();
            k.ShowDialog();
        }

        private void infoButton2_Click(object sender, EventArgs e)
        {
            // The current client is passed on, so the detail view for longer illness works on the
            // same scenario shown here.
            DetailKrankheitsfall dkf = new DetailKrankheitsfall(Kunde);
            dkf.ShowDialog();
        }

        private void infoAbsicherungsbedarfStExistenzminimum_Click(object sender, EventArgs e)
        {
            // The first argument is the key of the info text; the other two are the captions
            // passed to the base class's info box.
            openInfoBox("InfoAbsicherungsbedarfStExistenzminimum", "Absicherungsbedarf", "Absicherungsbedarf");
        }

        private void neKrankengeldNetto_Validated(object sender, EventArgs e)
        {
            // The entry is stored as the current-year value; fillGUI then decides from the
            // scenario whether this field shows it or the computed amount.
            bioSzenario.getKrankentagegeld().setGesetzlKrankengeldNettoAktuellesJahrEingegeben(neKrankengeldNetto.Value);
            fillGUI();
        }

        protected override void Dispose(bool disposing)
        {
            // components is only disposed when this control created it; base.Dispose also disposes
            // the child controls in Controls.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out two top-docked panels, the chart and the legend. It wires the three Validated
        /// handlers and the button clicks. neLuecke, neKrankengeldNetto and neNettogehaltBekannt
        /// start read-only and outside the tab order, while neBestehendeAbsicherung is editable
        /// from the start. setData and fillGUI later change read-only state and tab stops for the
        /// income and statutory fields.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paint4 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            this.neLuecke = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherung = new Common_UI.Components.Input.CurrencyInput();
            this.neKrankengeldNetto = new Common_UI.Components.Input.CurrencyInput();
            this.neNettogehaltBekannt = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblNetto = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.pnlEmpfAbSumme = new Infragistics.Win.Misc.UltraPanel();
            this.infoAbsicherungsbedarfStExistenzminimum = new Common_UI.ButtonControls.InfoButton();
            this.pnlRest = new Infragistics.Win.Misc.UltraPanel();
            this.vfKTG = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.lblDetailLaengereKrankheit = new Infragistics.Win.Misc.UltraLabel();
            this.btnDetailLaengereKrankheit = new Common_UI.ButtonControls.DetailButton();
            this.cylinderStackColumnChart3DKrankentagegeld1 = new Common_Base.Charting.CylinderStackColumnChart3D.CylinderStackColumnChart3DKrankentagegeld();
            this.legende1 = new DrateMex.BIO.CustomControls.LegendePfeile();
            ((System.ComponentModel.ISupportInitialize)(this.neLuecke)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKrankengeldNetto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettogehaltBekannt)).BeginInit();
            this.panel1.SuspendLayout();
            this.pnlEmpfAbSumme.ClientArea.SuspendLayout();
            this.pnlEmpfAbSumme.SuspendLayout();
            this.pnlRest.ClientArea.SuspendLayout();
            this.pnlRest.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderStackColumnChart3DKrankentagegeld1)).BeginInit();
            this.SuspendLayout();
            // 
            // neLuecke
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neLuecke.Appearance = appearance2;
            this.neLuecke.AutoSize = false;
            this.neLuecke.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neLuecke.Location = new System.Drawing.Point(353, 54);
            this.neLuecke.MaskInput = "{currency:-9.2}";
            this.neLuecke.Name = "neLuecke";
            this.neLuecke.PromptChar = ' ';
            this.neLuecke.ReadOnly = true;
            this.neLuecke.Size = new System.Drawing.Size(98, 22);
            this.neLuecke.TabIndex = 4;
            this.neLuecke.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neLuecke.TabStop = false;
            // 
            // neBestehendeAbsicherung
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherung.Appearance = appearance3;
            this.neBestehendeAbsicherung.AutoSize = false;
            this.neBestehendeAbsicherung.Location = new System.Drawing.Point(353, 28);
            this.neBestehendeAbsicherung.Name = "neBestehendeAbsicherung";
            this.neBestehendeAbsicherung.PromptChar = ' ';
            this.neBestehendeAbsicherung.Size = new System.Drawing.Size(98, 22);
            this.neBestehendeAbsicherung.TabIndex = 3;
            this.neBestehendeAbsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherung.Validated += new System.EventHandler(this.neBestehendeAbsicherung_Validated);
            // 
            // neKrankengeldNetto
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKrankengeldNetto.Appearance = appearance4;
            this.neKrankengeldNetto.AutoSize = false;
            this.neKrankengeldNetto.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neKrankengeldNetto.Location = new System.Drawing.Point(353, 2);
            this.neKrankengeldNetto.MaskInput = "{currency:-9.2}";
            this.neKrankengeldNetto.Name = "neKrankengeldNetto";
            this.neKrankengeldNetto.PromptChar = ' ';
            this.neKrankengeldNetto.ReadOnly = true;
            this.neKrankengeldNetto.Size = new System.Drawing.Size(98, 22);
            this.neKrankengeldNetto.TabIndex = 2;
            this.neKrankengeldNetto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKrankengeldNetto.TabStop = false;
            this.neKrankengeldNetto.Validated += new System.EventHandler(this.neKrankengeldNetto_Validated);
            // 
            // neNettogehaltBekannt
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNettogehaltBekannt.Appearance = appearance6;
            this.neNettogehaltBekannt.AutoSize = false;
            this.neNettogehaltBekannt.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettogehaltBekannt.Location = new System.Drawing.Point(353, 12);
            this.neNettogehaltBekannt.MaskInput = "{currency:-9.2}";
            this.neNettogehaltBekannt.Name = "neNettogehaltBekannt";
            this.neNettogehaltBekannt.PromptChar = ' ';
            this.neNettogehaltBekannt.ReadOnly = true;
            this.neNettogehaltBekannt.Size = new System.Drawing.Size(98, 22);
            this.neNettogehaltBekannt.TabIndex = 0;
            this.neNettogehaltBekannt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettogehaltBekannt.TabStop = false;
            this.neNettogehaltBekannt.Validated += new System.EventHandler(this.neNettogehalt_Validated);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(1, 52);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(317, 22);
            this.label1.TabIndex = 79;
            this.label1.Text = "Ihre Versorgungslücke p.M.";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(1, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(317, 22);
            this.label3.TabIndex = 81;
            this.label3.Text = "abzgl. gesetzliches Krankengeld netto p.M.";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(1, 26);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(345, 22);
            this.label4.TabIndex = 82;
            this.label4.Text = "abzgl. bestehende Krankentagegeldvorsorge p.M.";
            // 
            // lblNetto
            // 
            this.lblNetto.Location = new System.Drawing.Point(2, 10);
            this.lblNetto.Name = "lblNetto";
            this.lblNetto.Size = new System.Drawing.Size(337, 22);
            this.lblNetto.TabIndex = 83;
            this.lblNetto.Text = "Ihr derzeitiges Nettogehalt p.M.";
            // 
            // panel1
            // 
            this.panel1.BackColorInternal = System.Drawing.Color.Black;
            this.panel1.Location = new System.Drawing.Point(3, 51);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(445, 1);
            this.panel1.TabIndex = 88;
            this.panel1.Tag = "ignore";
            // 
            // infoButton1
            // 
            appearance12.BackColor = System.Drawing.Color.Red;
            appearance12.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance12;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(327, 2);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 96;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // pnlEmpfAbSumme
            // 
            // 
            // pnlEmpfAbSumme.ClientArea
            // 
            this.pnlEmpfAbSumme.ClientArea.Controls.Add(this.infoAbsicherungsbedarfStExistenzminimum);
            this.pnlEmpfAbSumme.ClientArea.Controls.Add(this.lblNetto);
            this.pnlEmpfAbSumme.ClientArea.Controls.Add(this.neNettogehaltBekannt);
            this.pnlEmpfAbSumme.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlEmpfAbSumme.Location = new System.Drawing.Point(0, 0);
            this.pnlEmpfAbSumme.Name = "pnlEmpfAbSumme";
            this.pnlEmpfAbSumme.Size = new System.Drawing.Size(682, 35);
            this.pnlEmpfAbSumme.TabIndex = 394;
            // 
            // infoAbsicherungsbedarfStExistenzminimum
            // 
            appearance14.BackColor = System.Drawing.Color.Red;
            appearance14.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungsbedarfStExistenzminimum.Appearance = appearance14;
            this.infoAbsicherungsbedarfStExistenzminimum.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbsicherungsbedarfStExistenzminimum.ForeColor = System.Drawing.Color.Red;
            this.infoAbsicherungsbedarfStExistenzminimum.Location = new System.Drawing.Point(327, 11);
            this.infoAbsicherungsbedarfStExistenzminimum.Name = "infoAbsicherungsbedarfStExistenzminimum";
            this.infoAbsicherungsbedarfStExistenzminimum.Size = new System.Drawing.Size(22, 22);
            this.infoAbsicherungsbedarfStExistenzminimum.TabIndex = 399;
            this.infoAbsicherungsbedarfStExistenzminimum.TabStop = false;
            this.infoAbsicherungsbedarfStExistenzminimum.Tag = "infoButton";
            this.infoAbsicherungsbedarfStExistenzminimum.Visible = false;
            this.infoAbsicherungsbedarfStExistenzminimum.Click += new System.EventHandler(this.infoAbsicherungsbedarfStExistenzminimum_Click);
            // 
            // pnlRest
            // 
            // 
            // pnlRest.ClientArea
            // 
            this.pnlRest.ClientArea.Controls.Add(this.vfKTG);
            this.pnlRest.ClientArea.Controls.Add(this.lblDetailLaengereKrankheit);
            this.pnlRest.ClientArea.Controls.Add(this.btnDetailLaengereKrankheit);
            this.pnlRest.ClientArea.Controls.Add(this.panel1);
            this.pnlRest.ClientArea.Controls.Add(this.neLuecke);
            this.pnlRest.ClientArea.Controls.Add(this.neBestehendeAbsicherung);
            this.pnlRest.ClientArea.Controls.Add(this.neKrankengeldNetto);
            this.pnlRest.ClientArea.Controls.Add(this.label1);
            this.pnlRest.ClientArea.Controls.Add(this.label4);
            this.pnlRest.ClientArea.Controls.Add(this.infoButton1);
            this.pnlRest.ClientArea.Controls.Add(this.label3);
            this.pnlRest.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlRest.Location = new System.Drawing.Point(0, 35);
            this.pnlRest.Name = "pnlRest";
            this.pnlRest.Size = new System.Drawing.Size(682, 81);
            this.pnlRest.TabIndex = 395;
            // 
            // vfKTG
            // 
            this.vfKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfKTG.Location = new System.Drawing.Point(333, 57);
            this.vfKTG.Name = "vfKTG";
            this.vfKTG.Size = new System.Drawing.Size(16, 16);
            this.vfKTG.TabIndex = 458;
            // 
            // lblDetailLaengereKrankheit
            // 
            this.lblDetailLaengereKrankheit.Location = new System.Drawing.Point(457, 0);
            this.lblDetailLaengereKrankheit.Name = "lblDetailLaengereKrankheit";
            this.lblDetailLaengereKrankheit.Size = new System.Drawing.Size(222, 45);
            this.lblDetailLaengereKrankheit.TabIndex = 397;
            this.lblDetailLaengereKrankheit.Text = "Versorgungssituation bei längerer Krankheit:";
            // 
            // btnDetailLaengereKrankheit
            // 
            appearance15.BackColor = System.Drawing.Color.Green;
            appearance15.ForeColor = System.Drawing.Color.Green;
            this.btnDetailLaengereKrankheit.Appearance = appearance15;
            this.btnDetailLaengereKrankheit.BackColorInternal = System.Drawing.Color.Red;
            this.btnDetailLaengereKrankheit.ForeColor = System.Drawing.Color.Red;
            this.btnDetailLaengereKrankheit.Location = new System.Drawing.Point(460, 51);
            this.btnDetailLaengereKrankheit.Name = "btnDetailLaengereKrankheit";
            this.btnDetailLaengereKrankheit.Size = new System.Drawing.Size(136, 25);
            this.btnDetailLaengereKrankheit.TabIndex = 397;
            this.btnDetailLaengereKrankheit.TabStop = false;
            this.btnDetailLaengereKrankheit.Tag = "detailButtonBig";
            this.btnDetailLaengereKrankheit.Text = "längere Krankheit";
            this.btnDetailLaengereKrankheit.Click += new System.EventHandler(this.infoButton2_Click);
            // 
            // cylinderStackColumnChart3DKrankentagegeld1
            // 
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paint4.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paint4.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.PE = paint4;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X.Visible = true;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Labels.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.X2.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y.Visible = true;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Labels.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Y2.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Labels.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.Axis.Z2.Visible = false;
            this.cylinderStackColumnChart3DKrankentagegeld1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderStackColumnChart3DKrankentagegeld1.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderStackColumnChart3DKrankentagegeld1.Location = new System.Drawing.Point(3, 150);
            this.cylinderStackColumnChart3DKrankentagegeld1.Name = "cylinderStackColumnChart3DKrankentagegeld1";
            this.cylinderStackColumnChart3DKrankentagegeld1.Size = new System.Drawing.Size(670, 193);
            this.cylinderStackColumnChart3DKrankentagegeld1.TabIndex = 397;
            // 
            // legende1
            // 
            this.legende1.BackColor = System.Drawing.Color.Transparent;
            this.legende1.Location = new System.Drawing.Point(6, 355);
            this.legende1.Name = "legende1";
            this.legende1.Size = new System.Drawing.Size(559, 86);
            this.legende1.Style = null;
            this.legende1.TabIndex = 459;
            this.legende1.TextCaption = "Absicherungsbedarf nach Risikofragen und bestehender Absicherung";
            // 
            // KrankentagegeldAbsicherung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.legende1);
            this.Controls.Add(this.cylinderStackColumnChart3DKrankentagegeld1);
            this.Controls.Add(this.pnlRest);
            this.Controls.Add(this.pnlEmpfAbSumme);
            this.Name = "KrankentagegeldAbsicherung";
            this.Size = new System.Drawing.Size(682, 570);
            ((System.ComponentModel.ISupportInitialize)(this.neLuecke)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKrankengeldNetto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettogehaltBekannt)).EndInit();
            this.panel1.ResumeLayout(false);
            this.pnlEmpfAbSumme.ClientArea.ResumeLayout(false);
            this.pnlEmpfAbSumme.ResumeLayout(false);
            this.pnlRest.ClientArea.ResumeLayout(false);
            this.pnlRest.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderStackColumnChart3DKrankentagegeld1)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
