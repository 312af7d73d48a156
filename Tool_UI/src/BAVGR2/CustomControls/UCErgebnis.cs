/*
 * Shows one calculated proposal as a read-only column: a heading label above eight formatted
 * output fields, stacked by a flow layout manager. The constructor builds the controls, and
 * setData then picks the heading from the proposal number and mode flags, sets whether the
 * efficiency field is visible, and copies amounts from an IOutputBAV into the fields. Every field
 * is ReadOnly with TabStop off, so the control only displays values.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win;
using Common_UI.Components.Input;
using Common_Core.Model.Adapter.BAV.Output;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinMaskedEdit;

namespace Tool_UI.BAVGR2.CustomControls
{
    public class UCErgebnis : UIBasisControl
    {
        /// <summary>
        /// Panel filling the whole control; its ClientArea holds the label and all fields and is
        /// the container the flow layout manager arranges.
        /// </summary>
        private UltraPanel flowLayoutPanel1;
        private UltraLabel lblVorschlag;
        private CurrencyInput naNettoaufwand;
        private CurrencyInput naVLArbeitnehmerbeitrag;
        private CurrencyInput naSteuerersparnis;
        private CurrencyInput naSozialabgabenersparnis;
        private CurrencyInput naEntgeltumwandlung;
        private CurrencyInput naAGZuschuss;
        private CurrencyInput naBAVBeitrag;
        /// <summary>
        /// Percentage field with a decimal range capped at 10000 by the designer and a mask of two
        /// groups plus a percent sign, unlike the currency fields' {currency:-9.2} mask.
        /// </summary>
        private PercentageInput naWirkungsgrad;
        /// <summary>
        /// Stacks the panel's children in the order they were added, with a vertical gap of 4.
        /// </summary>
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
        private System.ComponentModel.IContainer components;

        public UCErgebnis()
        {
            // setData dereferences the label and every field, so it can only run after this call
            // has created them.
            InitializeComponent();

        }

        /// <summary>
        /// Fills the panel from one calculated proposal; outputBav must not be null, since every
        /// value is read from it.
        /// </summary>
        public void setData(int vorschlag, IOutputBAV outputBav, bool showWirkungsgrad, bool isUseVorschlaege, bool isAGFinanzertOnly)
        {
            // Employer-only funding takes precedence over numbered proposals and funding routes,
            // so the other two flags are ignored when it is set.
            if (isAGFinanzertOnly)
            {
                lblVorschlag.Text = "bAV";
                naWirkungsgrad.Visible = false;
                showWirkungsgrad = false;
            }
            else if (isUseVorschlaege)
            {
                // The raw number is appended without checks, so vorschlag 2 shows "Vorschlag 2"
                // and 0 shows "Vorschlag 0".
                lblVorschlag.Text = "Vorschlag " + vorschlag;
            }
            else
            {
                // Only 1, 2 and 3 set a heading here; any other number leaves the previous label
                // text in place, which is the designer default "Vorschlag 1" on first use.
                switch (vorschlag)
                {
                    case 1:
                        lblVorschlag.Text = "bAV-Weg 1";
                        break;
                    case 2:
                        lblVorschlag.Text = "bAV-Weg 2";
                        break;
                    case 3:
                        // Number 3 labels the combination of both routes rather than a third
                        // route.
                        lblVorschlag.Text = "bAV-Weg 1 + 2";
                        break;
                }
            }
            
            // Reapplies visibility for every branch; in the employer-only branch showWirkungsgrad
            // was forced to false above, so the efficiency field stays hidden even if the caller
            // passed true.
            naWirkungsgrad.Visible = showWirkungsgrad;

            naNettoaufwand.Value = outputBav.getNettoaufwand();
            naVLArbeitnehmerbeitrag.Value = outputBav.getVLUmwandlungBeitragAN();
            naSteuerersparnis.Value = outputBav.getSteuerErsparnis();
            naSozialabgabenersparnis.Value = outputBav.getSVErsparnis();

            // Conversion and employer subsidy come from the after-conversion result, unlike the
            // other amounts read directly from outputBav.
            naEntgeltumwandlung.Value = outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAN();
            naAGZuschuss.Value = outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAG();
            // The product contribution is read from outputBav itself, not from the
            // after-conversion result used for the two lines above.
            naBAVBeitrag.Value = outputBav.getProduktbeitrag();

            // The efficiency value is always written, even while its field is hidden.
            naWirkungsgrad.Value = outputBav.getWirkungsgradBAV();

        }



        #region Webform Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblVorschlag = new Infragistics.Win.Misc.UltraLabel();
            this.naNettoaufwand = new Common_UI.Components.Input.CurrencyInput();
            this.naVLArbeitnehmerbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.naSteuerersparnis = new Common_UI.Components.Input.CurrencyInput();
            this.naSozialabgabenersparnis = new Common_UI.Components.Input.CurrencyInput();
            this.naEntgeltumwandlung = new Common_UI.Components.Input.CurrencyInput();
            this.naAGZuschuss = new Common_UI.Components.Input.CurrencyInput();
            this.naBAVBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.naWirkungsgrad = new Common_UI.Components.Input.PercentageInput();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoaufwand)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLArbeitnehmerbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSozialabgabenersparnis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naEntgeltumwandlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAGZuschuss)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVBeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWirkungsgrad)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.lblVorschlag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.naNettoaufwand);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.naVLArbeitnehmerbeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.naSteuerersparnis);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.naSozialabgabenersparnis);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.naEntgeltumwandlung);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.naAGZuschuss);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.naBAVBeitrag);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.naWirkungsgrad);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(87, 241);
            this.flowLayoutPanel1.TabIndex = 80;
            // 
            // lblVorschlag
            // 
            this.lblVorschlag.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblVorschlag.Location = new System.Drawing.Point(0, 4);
            this.lblVorschlag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.lblVorschlag.Name = "lblVorschlag";
            this.lblVorschlag.Size = new System.Drawing.Size(87, 22);
            this.lblVorschlag.TabIndex = 14;
            this.lblVorschlag.Tag = "labelMiddle";
            this.lblVorschlag.Text = "Vorschlag 1";
            // 
            // naNettoaufwand
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naNettoaufwand.Appearance = appearance3;
            this.naNettoaufwand.AutoSize = false;
            this.naNettoaufwand.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettoaufwand.Location = new System.Drawing.Point(1, 30);
            this.naNettoaufwand.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.naNettoaufwand.MaskInput = "{currency:-9.2}";
            this.naNettoaufwand.Name = "naNettoaufwand";
            this.naNettoaufwand.PromptChar = ' ';
            this.naNettoaufwand.ReadOnly = true;
            this.naNettoaufwand.Size = new System.Drawing.Size(85, 22);
            this.naNettoaufwand.TabIndex = 15;
            this.naNettoaufwand.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettoaufwand.TabStop = false;
            this.naNettoaufwand.Tag = "inputfieldBoldFont";
            // 
            // naVLArbeitnehmerbeitrag
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naVLArbeitnehmerbeitrag.Appearance = appearance1;
            this.naVLArbeitnehmerbeitrag.AutoSize = false;
            this.naVLArbeitnehmerbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLArbeitnehmerbeitrag.Location = new System.Drawing.Point(1, 56);
            this.naVLArbeitnehmerbeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.naVLArbeitnehmerbeitrag.MaskInput = "{currency:-9.2}";
            this.naVLArbeitnehmerbeitrag.Name = "naVLArbeitnehmerbeitrag";
            this.naVLArbeitnehmerbeitrag.PromptChar = ' ';
            this.naVLArbeitnehmerbeitrag.ReadOnly = true;
            this.naVLArbeitnehmerbeitrag.Size = new System.Drawing.Size(85, 22);
            this.naVLArbeitnehmerbeitrag.TabIndex = 16;
            this.naVLArbeitnehmerbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVLArbeitnehmerbeitrag.TabStop = false;
            // 
            // naSteuerersparnis
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSteuerersparnis.Appearance = appearance2;
            this.naSteuerersparnis.AutoSize = false;
            this.naSteuerersparnis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuerersparnis.Location = new System.Drawing.Point(1, 82);
            this.naSteuerersparnis.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.naSteuerersparnis.MaskInput = "{currency:-9.2}";
            this.naSteuerersparnis.Name = "naSteuerersparnis";
            this.naSteuerersparnis.PromptChar = ' ';
            this.naSteuerersparnis.ReadOnly = true;
            this.naSteuerersparnis.Size = new System.Drawing.Size(85, 22);
            this.naSteuerersparnis.TabIndex = 17;
            this.naSteuerersparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerersparnis.TabStop = false;
            // 
            // naSozialabgabenersparnis
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naSozialabgabenersparnis.Appearance = appearance4;
            this.naSozialabgabenersparnis.AutoSize = false;
            this.naSozialabgabenersparnis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSozialabgabenersparnis.Location = new System.Drawing.Point(1, 108);
            this.naSozialabgabenersparnis.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.naSozialabgabenersparnis.MaskInput = "{currency:-9.2}";
            this.naSozialabgabenersparnis.Name = "naSozialabgabenersparnis";
            this.naSozialabgabenersparnis.PromptChar = ' ';
            this.naSozialabgabenersparnis.ReadOnly = true;
            this.naSozialabgabenersparnis.Size = new System.Drawing.Size(85, 22);
            this.naSozialabgabenersparnis.TabIndex = 18;
            this.naSozialabgabenersparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSozialabgabenersparnis.TabStop = false;
            // 
            // naEntgeltumwandlung
            // 
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naEntgeltumwandlung.Appearance = appearance5;
            this.naEntgeltumwandlung.AutoSize = false;
            this.naEntgeltumwandlung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naEntgeltumwandlung.Location = new System.Drawing.Point(1, 134);
            this.naEntgeltumwandlung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.naEntgeltumwandlung.MaskInput = "{currency:-9.2}";
            this.naEntgeltumwandlung.Name = "naEntgeltumwandlung";
            this.naEntgeltumwandlung.PromptChar = ' ';
            this.naEntgeltumwandlung.ReadOnly = true;
            this.naEntgeltumwandlung.Size = new System.Drawing.Size(85, 22);
            this.naEntgeltumwandlung.TabIndex = 19;
            this.naEntgeltumwandlung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naEntgeltumwandlung.TabStop = false;
            this.naEntgeltumwandlung.Tag = "inputfieldBoldFont";
            // 
            // naAGZuschuss
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naAGZuschuss.Appearance = appearance6;
            this.naAGZuschuss.AutoSize = false;
            this.naAGZuschuss.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAGZuschuss.Location = new System.Drawing.Point(1, 160);
            this.naAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.naAGZuschuss.MaskInput = "{currency:-9.2}";
            this.naAGZuschuss.Name = "naAGZuschuss";
            this.naAGZuschuss.PromptChar = ' ';
            this.naAGZuschuss.ReadOnly = true;
            this.naAGZuschuss.Size = new System.Drawing.Size(85, 22);
            this.naAGZuschuss.TabIndex = 20;
            this.naAGZuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAGZuschuss.TabStop = false;
            // 
            // naBAVBeitrag
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBAVBeitrag.Appearance = appearance7;
            this.naBAVBeitrag.AutoSize = false;
            this.naBAVBeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVBeitrag.Location = new System.Drawing.Point(1, 186);
            this.naBAVBeitrag.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.naBAVBeitrag.MaskInput = "{currency:-9.2}";
            this.naBAVBeitrag.Name = "naBAVBeitrag";
            this.naBAVBeitrag.PromptChar = ' ';
            this.naBAVBeitrag.ReadOnly = true;
            this.naBAVBeitrag.Size = new System.Drawing.Size(85, 22);
            this.naBAVBeitrag.TabIndex = 21;
            this.naBAVBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVBeitrag.TabStop = false;
            this.naBAVBeitrag.Tag = "inputfieldBoldFont";
            // 
            // naWirkungsgrad
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naWirkungsgrad.Appearance = appearance8;
            this.naWirkungsgrad.AutoSize = false;
            this.naWirkungsgrad.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naWirkungsgrad.DataFilter = percentageDataFilter1;
            this.naWirkungsgrad.Location = new System.Drawing.Point(1, 212);
            this.naWirkungsgrad.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
            this.naWirkungsgrad.MaskInput = "nn,nnn.nn\\%";
            this.naWirkungsgrad.MaxValue = ((object)(new decimal(new int[] {
            10000,
            0,
            0,
            0})));
            this.naWirkungsgrad.Name = "naWirkungsgrad";
            this.naWirkungsgrad.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naWirkungsgrad.PromptChar = ' ';
            this.naWirkungsgrad.ReadOnly = true;
            this.naWirkungsgrad.Size = new System.Drawing.Size(85, 22);
            this.naWirkungsgrad.TabIndex = 22;
            this.naWirkungsgrad.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naWirkungsgrad.TabStop = false;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // UCErgebnis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCErgebnis";
            this.Size = new System.Drawing.Size(87, 241);
            this.Tag = "transparent";
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettoaufwand)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVLArbeitnehmerbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSozialabgabenersparnis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naEntgeltumwandlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAGZuschuss)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVBeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naWirkungsgrad)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
