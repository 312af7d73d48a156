/*
 * Shows one question row for each product wish in the current scenario, in a vertical flow panel,
 * plus a hint that stays visible while any wish is unanswered. DataUpdated creates the rows on its
 * first call and only refreshes them on later calls. A row change and the reset button both raise
 * the scenario's data-changed event first and then rerun DataUpdated, so the rows and the hint are
 * reread from the model.
 */
using EvnoTo.EBT.Model.SzenarioDaten;
using DrateMex.EBT.CustomControls.Produktwuensche;
using Common_Base.Application;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Common_UI.Util;
using Infragistics.Win;
using Infragistics.Win.Misc;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.EBT.ApplicationControls
{
    public class Produktwuensche : UIBasis
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private UltraPanel pnlFragen;
        private UltraPanel pnlZurücksetzen;
        protected UltraLabel lblHinweis;
        protected UltraButton Reset;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        public Produktwuensche()
        {
            // This call is required by the Windows.Forms Designer.
            this.InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        public override void DataUpdated()
        {
            this.checkValidation();
            EBTSzenario szenario = (EBTSzenario)this.Kunde.getSzenario();
            IListJN<Produktwunsch> produktwuenscheList = szenario.getProduktwuenscheList();

            // The rows are built only while the panel is empty. The loop takes the first
            // getFrageCount entries of the list, so the list must hold at least that many.
            if (this.pnlFragen.ClientArea.Controls.Count == 0)
            {
                this.SuspendLayout();
                this.pnlFragen.SuspendLayout();
                int rowHeight = 0;
                int rowWidth = 0;
                bool firstRun = true;

                for (int i = 0; i < Produktwunsch.getFrageCount(); i++)
                {
                    ProduktwunschRow row = new ProduktwunschRow();
                    row.SetProduktwunsch(produktwuenscheList.get(i));
                    row.RowDataUpdatedEvent += new ProduktwunschRow.RowDataUpdated(this.produktwunschRow_RowDataUpdatedEvent);
                    this.pnlFragen.ClientArea.Controls.Add(row);
                    // Only the first row's size is kept, and every row is sized as if it matched
                    // it. With no questions, both values stay 0 and the panel height becomes 5.
                    if (firstRun)
                    {
                        firstRun = false;
                        rowHeight = row.Height;
                        rowWidth = row.Width;
                    }
                }

                // adjust panle size here
                this.pnlFragen.Height = Produktwunsch.getFrageCount() * rowHeight + Produktwunsch.getFrageCount() * (this.pnlFragen.Margin.Top + this.pnlFragen.Margin.Bottom) + 5;
                // The height above is count times row height, plus count times the top and bottom
                // margins, plus 5. For example, 3 rows of 40 with margins of 3 and 3 give 3*40 +
                // 3*6 + 5 = 143. The width adds only the left and right margins to a single row
                // width.
                this.pnlFragen.Width = rowWidth + this.pnlFragen.Margin.Left + this.pnlFragen.Margin.Right;

                this.pnlFragen.ResumeLayout(true);
                // The lower button panel takes the same width so both panels line up.
                this.pnlZurücksetzen.Width = this.pnlFragen.Width;
                this.ResumeLayout(true);
            }
            else
            {
                // Later calls keep the existing row controls and let each one reload its own wish.
                foreach (ProduktwunschRow rowControl in this.pnlFragen.ClientArea.Controls)
                {
                    rowControl.UpdateProduktwunsch();
                }
            }

            // An empty list leaves this true and hides the hint. The loop stops at the first wish
            // whose status is NICHT_GESETZT.
            bool allready = true;

            for (int i = 0; i < produktwuenscheList.size(); i++)
            {
                if (produktwuenscheList.get(i).getFrageStatus() == ProduktwunschStatus.NICHT_GESETZT)
                {
                    allready = false;
                    break;
                }
            }
            this.lblHinweis.Visible = !allready;
        }

        /// <summary>
        /// The scenario's data-changed event is raised before this view rereads the model.
        /// </summary>
        private void produktwunschRow_RowDataUpdatedEvent()
        {
            ((EBTSzenario)this.Kunde.getSzenario()).DoDataChangedEvent();
            this.DataUpdated();
        }

        /// <summary>
        /// Resets all wishes in the scenario, then uses the same notify-then-refresh order as a row
        /// change.
        /// </summary>
        private void Reset_Click(object sender, EventArgs e)
        {
            ((EBTSzenario)this.Kunde.getSzenario()).resetProduktwuensche();
            ((EBTSzenario)this.Kunde.getSzenario()).DoDataChangedEvent();
            this.DataUpdated();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (this.components != null)
                {
                    this.components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            this.pnlFragen = new Infragistics.Win.Misc.UltraPanel();
            this.pnlZurücksetzen = new Infragistics.Win.Misc.UltraPanel();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.Reset = new Infragistics.Win.Misc.UltraButton();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);

            this.pnlFragen.SuspendLayout();
            this.pnlZurücksetzen.ClientArea.SuspendLayout();
            this.pnlZurücksetzen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlFragen
            // 
            this.pnlFragen.Location = new System.Drawing.Point(9, 19);
            this.pnlFragen.Name = "pnlFragen";
            this.pnlFragen.Size = new System.Drawing.Size(778, 419);
            this.pnlFragen.TabIndex = 0;
            // 
            // pnlZurücksetzen
            // 
            this.pnlZurücksetzen.ClientArea.Controls.Add(this.lblHinweis);
            this.pnlZurücksetzen.ClientArea.Controls.Add(this.Reset);
            this.pnlZurücksetzen.Location = new System.Drawing.Point(21, 462);
            this.pnlZurücksetzen.Name = "pnlZurücksetzen";
            this.pnlZurücksetzen.Size = new System.Drawing.Size(785, 42);
            this.pnlZurücksetzen.TabIndex = 1;
            // 
            // lblHinweis
            // 
            this.lblHinweis.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblHinweis.Location = new System.Drawing.Point(427, 5);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(352, 33);
            this.lblHinweis.TabIndex = 177;
            this.lblHinweis.Tag = "labelWarning";
            this.lblHinweis.Text = "Bitte beantworten Sie alle Fragen zu den Produktwünschen, damit eine Empfehlung a" +
                "usgesprochen werden kann.";
            // 
            // Reset
            // 
            appearance41.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.Reset.Appearance = appearance41;
            this.Reset.BackColorInternal = System.Drawing.Color.White;
            this.Reset.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.Reset.Location = new System.Drawing.Point(6, 9);
            this.Reset.Name = "Reset";
            this.Reset.Size = new System.Drawing.Size(152, 24);
            this.Reset.TabIndex = 176;
            this.Reset.Tag = "buttonDefault";
            this.Reset.Text = "Angaben zurücksetzen";
            this.Reset.Click += new System.EventHandler(Reset_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.pnlFragen);

            this.groupBox1.Location = new System.Drawing.Point(19, 14);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(790, 442);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.Text = "Produktwünsche";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.pnlFragen.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // Produktwuensche
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.AutoScroll = true;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.pnlZurücksetzen);
            this.Name = "Produktwuensche";
            this.Size = new System.Drawing.Size(822, 510);

            this.pnlFragen.ResumeLayout(false);
            this.pnlZurücksetzen.ClientArea.ResumeLayout(false);
            this.pnlZurücksetzen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
