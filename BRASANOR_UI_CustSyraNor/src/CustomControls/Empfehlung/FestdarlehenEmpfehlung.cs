/*
 * Extends the annuity panel to show the fixed loan with insurance. It refills the inherited fields
 * with fixed-loan totals, relabels the first row, and adds an extra or reduced cost compared with
 * the annuity loan plus a percentage advantage. fillGUI replaces the base version entirely,
 * without calling it. The constructor sets tabIndex to 1, so the inherited detail button opens tab
 * 1. The new detail button always opens tab 2, and the info button opens an info box.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.Layout;

using Tool_Core.BRASANOR.Model.SzenarioDaten;

using Common_Base.Enums;
using Common_Base.Charting.ChartUtil;



using Common_UI;
using Common_UI.Components.Input;

using Tool_Core.BRASANOR;

using Common_UI.Components;
using Common_UI.ButtonControls;
using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;
using BRASANOR_UI_CustSyraNor.ApplicationFrames;
//-----------------------------

namespace BRASANOR_UI_CustSyraNor.CustomControls.Empfehlung
{
	/// <summary>
	/// Description: Für Empfehlung
	/// </summary>
	public class FestdarlehenEmpfehlung : AnnuitaetendarlehenEmpfehlung
	{
        /// <summary>
        /// Label text is replaced in fillGUI with "Mehraufwand" or "Minderaufwand"; the designer
        /// text only shows before the first fill.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblMinderaufwand;
        /// <summary>
        /// Holds only the magnitude of the difference, because fillGUI passes it through Math.Abs.
        /// </summary>
        private CurrencyInput neMinderMehraufwand;
        public DetailButton btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand;
        private InfoButton infoEffektiverJahreszins;
        private Infragistics.Win.Misc.UltraLabel label8;
        /// <summary>
        /// The mask "-nnn.nn\\%" allows a sign, up to three integer digits and two decimals.
        /// </summary>
        private PercentageInput neProzentualerVorteil;
        #region Designer

        //Required designer variable.
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Make sure to call base classes constructor
        /// </summary>
        public FestdarlehenEmpfehlung()
		{
			//for windows forms designer support
			InitializeComponent();
            // Sets the inherited tabIndex field to 1 after the designer has built the controls.
            tabIndex = 1;
		}
		

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only designer-created components are disposed here; the base class disposes its own
			// fields.
			if( disposing && components != null )
				components.Dispose();
			// Runs after this class's own components are disposed.
			base.Dispose( disposing );
		}

        /// <summary>
        /// The base class creates the ne* fields reconfigured here, so this must run after the base
        /// constructor. Each SetChildIndex(…, 0) moves a control to the front, so the last one set
        /// ends up on top.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.lblMinderaufwand = new Infragistics.Win.Misc.UltraLabel();
            this.neMinderMehraufwand = new Common_UI.Components.Input.CurrencyInput();
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand = new Common_UI.ButtonControls.DetailButton();
            this.infoEffektiverJahreszins = new Common_UI.ButtonControls.InfoButton();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.neProzentualerVorteil = new Common_UI.Components.Input.PercentageInput();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoaufwandNachAbzinsung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbzinsungsfaktor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoaufwand)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerabzug)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeTilgungen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMinderMehraufwand)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerVorteil)).BeginInit();
            this.SuspendLayout();
            // 
            // neNettoaufwandNachAbzinsung
            // 
            this.neNettoaufwandNachAbzinsung.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neNettoaufwandNachAbzinsung.Size = new System.Drawing.Size(106, 20);
            // 
            // neAbzinsungsfaktor
            // 
            this.neAbzinsungsfaktor.Location = new System.Drawing.Point(255, 119);
            this.neAbzinsungsfaktor.ReadOnly = true;
            this.neAbzinsungsfaktor.Size = new System.Drawing.Size(106, 20);
            // 
            // neNettoaufwand
            // 
            this.neNettoaufwand.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neNettoaufwand.Location = new System.Drawing.Point(255, 92);
            this.neNettoaufwand.Size = new System.Drawing.Size(106, 20);
            // 
            // neSteuerabzug
            // 
            this.neSteuerabzug.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neSteuerabzug.Location = new System.Drawing.Point(255, 59);
            this.neSteuerabzug.Size = new System.Drawing.Size(106, 20);
            // 
            // neSummeZinsen
            // 
            this.neSummeZinsen.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neSummeZinsen.Location = new System.Drawing.Point(255, 33);
            this.neSummeZinsen.Size = new System.Drawing.Size(106, 20);
            // 
            // neSummeTilgungen
            // 
            this.neSummeTilgungen.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neSummeTilgungen.Location = new System.Drawing.Point(255, 7);
            this.neSummeTilgungen.Size = new System.Drawing.Size(106, 20);
            // 
            // label1
            // 
            this.label1.Size = new System.Drawing.Size(194, 14);
            this.label1.Text = "Summe Rentenversicherungsbeiträge";
            // 
            // lblMinderaufwand
            // 
            this.lblMinderaufwand.AutoSize = true;
            this.lblMinderaufwand.Location = new System.Drawing.Point(7, 181);
            this.lblMinderaufwand.Name = "lblMinderaufwand";
            this.lblMinderaufwand.Size = new System.Drawing.Size(114, 14);
            this.lblMinderaufwand.TabIndex = 312;
            this.lblMinderaufwand.Text = "Minder-/Mehraufwand";
            // 
            // neMinderMehraufwand
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neMinderMehraufwand.Appearance = appearance1;
            this.neMinderMehraufwand.AutoSize = false;
            this.neMinderMehraufwand.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neMinderMehraufwand.Location = new System.Drawing.Point(255, 178);
            this.neMinderMehraufwand.Name = "neMinderMehraufwand";
            this.neMinderMehraufwand.PromptChar = ' ';
            this.neMinderMehraufwand.ReadOnly = true;
            this.neMinderMehraufwand.Size = new System.Drawing.Size(106, 20);
            this.neMinderMehraufwand.TabIndex = 311;
            this.neMinderMehraufwand.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neMinderMehraufwand.TabStop = false;
            // 
            // btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand
            // 
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.BackColor = System.Drawing.Color.Green;
            appearance2.ForeColor = System.Drawing.Color.Green;
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.Appearance = appearance2;
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.BackColorInternal = System.Drawing.Color.Green;
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.ForeColor = System.Drawing.Color.Green;
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.Location = new System.Drawing.Point(200, 178);
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.Name = "btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand";
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.Size = new System.Drawing.Size(22, 22);
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.TabIndex = 313;
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.TabStop = false;
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.Tag = "detailButton";
            this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand.Click += new System.EventHandler(this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand_Click);
            // 
            // infoEffektiverJahreszins
            // 
            this.infoEffektiverJahreszins.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.infoEffektiverJahreszins.Appearance = appearance3;
            this.infoEffektiverJahreszins.BackColorInternal = System.Drawing.Color.Red;
            this.infoEffektiverJahreszins.ForeColor = System.Drawing.Color.Red;
            this.infoEffektiverJahreszins.Location = new System.Drawing.Point(224, 178);
            this.infoEffektiverJahreszins.Name = "infoEffektiverJahreszins";
            this.infoEffektiverJahreszins.Size = new System.Drawing.Size(22, 22);
            this.infoEffektiverJahreszins.TabIndex = 314;
            this.infoEffektiverJahreszins.TabStop = false;
            this.infoEffektiverJahreszins.Tag = "infoButton";
            this.infoEffektiverJahreszins.Click += new System.EventHandler(this.infoEffektiverJahreszins_Click);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(7, 207);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(102, 14);
            this.label8.TabIndex = 316;
            this.label8.Text = "prozentualer Vorteil";
            // 
            // neProzentualerVorteil
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neProzentualerVorteil.Appearance = appearance4;
            this.neProzentualerVorteil.AutoSize = false;
            this.neProzentualerVorteil.BackColor = System.Drawing.Color.FromArgb(212, 208, 200);
            this.neProzentualerVorteil.DataFilter = percentageDataFilter1;
            this.neProzentualerVorteil.Location = new System.Drawing.Point(255, 204);
            this.neProzentualerVorteil.MaskInput = "-nnn.nn\\%";
            this.neProzentualerVorteil.Name = "neProzentualerVorteil";
            this.neProzentualerVorteil.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neProzentualerVorteil.PromptChar = ' ';
            this.neProzentualerVorteil.ReadOnly = true;
            this.neProzentualerVorteil.Size = new System.Drawing.Size(106, 20);
            this.neProzentualerVorteil.TabIndex = 315;
            this.neProzentualerVorteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neProzentualerVorteil.TabStop = false;
            // 
            // FestdarlehenEmpfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.label8);
            this.Controls.Add(this.neProzentualerVorteil);
            this.Controls.Add(this.infoEffektiverJahreszins);
            this.Controls.Add(this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand);
            this.Controls.Add(this.lblMinderaufwand);
            this.Controls.Add(this.neMinderMehraufwand);
            this.Name = "FestdarlehenEmpfehlung";
            this.Size = new System.Drawing.Size(368, 234);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.neSummeTilgungen, 0);
            this.Controls.SetChildIndex(this.neSummeZinsen, 0);
            this.Controls.SetChildIndex(this.neSteuerabzug, 0);
            this.Controls.SetChildIndex(this.neNettoaufwand, 0);
            this.Controls.SetChildIndex(this.neAbzinsungsfaktor, 0);
            this.Controls.SetChildIndex(this.neNettoaufwandNachAbzinsung, 0);
            this.Controls.SetChildIndex(this.btnDetailVergleichAnnuitaetFestdarlehen, 0);
            this.Controls.SetChildIndex(this.neMinderMehraufwand, 0);
            this.Controls.SetChildIndex(this.lblMinderaufwand, 0);
            this.Controls.SetChildIndex(this.btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand, 0);
            this.Controls.SetChildIndex(this.infoEffektiverJahreszins, 0);
            this.Controls.SetChildIndex(this.neProzentualerVorteil, 0);
            this.Controls.SetChildIndex(this.label8, 0);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoaufwandNachAbzinsung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbzinsungsfaktor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoaufwand)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSteuerabzug)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeTilgungen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMinderMehraufwand)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neProzentualerVorteil)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
  
        /// <summary>
        /// Fills the recommendation panel from the scenario. mSzenario must be a BRASANORSzenario here,
        /// or the casts throw InvalidCastException.
        /// </summary>
        public override void fillGUI()
        {
            // This field shows the pension policy contributions, which the label1 text set in the
            // designer also names.
            neSummeTilgungen.Value = mSzenario.getRentenversicherungCL().getSummeNoetigeBeitraegeVersicherung();

            // Every fixed-loan figure is fetched through a separate getFestDarlehenUndVersicherung
            // call.
            neSummeZinsen.Value = mSzenario.getFestDarlehenUndVersicherung().getSummeZinsen();
            neSteuerabzug.Value = mSzenario.getFestDarlehenUndVersicherung().getSummeSteuerabzug();
            neNettoaufwand.Value = mSzenario.getFestDarlehenUndVersicherung().getSummeNettoaufwand();

            // This is the same factor the annuity panel shows, so both net costs are discounted
            // with one factor.
            neAbzinsungsfaktor.Value = mSzenario.getDarlehensangaben().getAbdiskontierungsFaktor();
            neNettoaufwandNachAbzinsung.Value = mSzenario.getFestDarlehenUndVersicherung().getSummeNettoaufwandAbdiskontiert();


            // Only the magnitude is displayed; whether it is extra or reduced cost is shown by the
            // label text set below.
            decimal differenzMinderMehraufwand = System.Math.Abs(mSzenario.getFestDarlehenUndVersicherung().getSummeMinderaufwand());
            // For example, a result of -2,000 is displayed as 2,000.
            neMinderMehraufwand.Value = differenzMinderMehraufwand;

            // When both net costs are equal the label reads "Minderaufwand". Example: 52,000
            // against 50,000 for the annuity loan gives "Mehraufwand".
            if (mSzenario.getFestDarlehenUndVersicherung().getSummeNettoaufwand() > mSzenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwand())
            {
                // The fixed loan's net cost is higher than the annuity loan's net cost.
                lblMinderaufwand.Text = "Mehraufwand";
            }
            else
            {
                // This branch also covers equal net costs.
                lblMinderaufwand.Text = "Minderaufwand";
            }

            // This value is not passed through Math.Abs, so a negative percentage keeps its sign,
            // which the mask allows.
            neProzentualerVorteil.Value = mSzenario.getFestDarlehenUndVersicherung().getProzentSummeMinderaufwand();
        }

        /// <summary>
        /// The wait cursor covers only the dialog's construction; it is reset before ShowDialog so
        /// the modal dialog shows the normal cursor.
        /// </summary>
        private void btnDetailVergleichAnnuitaetFestdarlehenMehrMinderaufwand_Click(object sender, EventArgs e)
        {
            Cursor = Cursors.WaitCursor;
            // The tab is fixed at 2 here, unlike the inherited handler, which uses tabIndex.
            VergleichAnnuitaetendarlehenFestdarlehen vergleichAnnuitaetendarlehenFestdarlehenDetail = new VergleichAnnuitaetendarlehenFestdarlehen(2, mSzenario);
            Cursor = Cursors.Default;
            vergleichAnnuitaetendarlehenFestdarlehenDetail.ShowDialog();
        }

        private void infoEffektiverJahreszins_Click(object sender, EventArgs e)
        {
            // Opens the info entry for the extra or reduced cost result, on the same row as this
            // button at y 178.
            openInfoBox("InfoErgebnisMinderaufwand", "Ergebnis", "Empfehlung");
        }



    }
}
