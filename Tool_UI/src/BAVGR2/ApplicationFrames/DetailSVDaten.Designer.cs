using System.ComponentModel;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;

namespace Tool_UI.BAVGR2.ApplicationFrames
{
    partial class DetailSVDaten
    {
        /// <summary>
        ///Erforderliche Designervariable. 
        /// </summary>
        private IContainer components;


        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            Appearance appearance4 = new Appearance();
            Appearance appearance1 = new Appearance();
            Appearance appearance2 = new Appearance();
            Appearance appearance3 = new Appearance();
            panelRente = new UltraPanel();
            naBeitragRV = new Common_UI.Components.Input.CurrencyInput();
            label14 = new UltraLabel();
            panelAV = new UltraPanel();
            naBeitragAV = new Common_UI.Components.Input.CurrencyInput();
            label16 = new UltraLabel();
            pnlKrankversicherung = new UltraPanel();
            naBeitragKV = new Common_UI.Components.Input.CurrencyInput();
            label18 = new UltraLabel();
            pnlPflege = new UltraPanel();
            naBeitragPV = new Common_UI.Components.Input.CurrencyInput();
            label6 = new UltraLabel();
            flowLayoutPanel1 = new UltraPanel();
            ultraFlowLayoutManager1 = new UltraFlowLayoutManager(components);
            pnlHeader.ClientArea.SuspendLayout();
            pnlHeader.SuspendLayout();
            panelRente.ClientArea.SuspendLayout();
            panelRente.SuspendLayout();
            ((ISupportInitialize)(naBeitragRV)).BeginInit();
            panelAV.ClientArea.SuspendLayout();
            panelAV.SuspendLayout();
            ((ISupportInitialize)(naBeitragAV)).BeginInit();
            pnlKrankversicherung.ClientArea.SuspendLayout();
            pnlKrankversicherung.SuspendLayout();
            ((ISupportInitialize)(naBeitragKV)).BeginInit();
            pnlPflege.ClientArea.SuspendLayout();
            pnlPflege.SuspendLayout();
            ((ISupportInitialize)(naBeitragPV)).BeginInit();
            flowLayoutPanel1.ClientArea.SuspendLayout();
            flowLayoutPanel1.SuspendLayout();
            ((ISupportInitialize)(ultraFlowLayoutManager1)).BeginInit();
            SuspendLayout();
            // 
            // pnlHeader
            // 
            pnlHeader.Size = new System.Drawing.Size(415, 32);
            // 
            // lblTitel
            // 
            lblTitel.Size = new System.Drawing.Size(109, 13);
            lblTitel.Text = "SV-rechtliche Abzüge";
            // 
            // btnAbbrechen
            // 
            btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            btnAbbrechen.Location = new System.Drawing.Point(305, 173);
            btnAbbrechen.Visible = false;
            btnAbbrechen.Click += btnAbbrechen_Click;
            // 
            // btnOk
            // 
            btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            btnOk.Location = new System.Drawing.Point(164, 173);
            btnOk.TabIndex = 7;
            btnOk.Text = "Schließen";
            btnOk.Click += btnOk_Click;
            // 
            // panelRente.ClientArea
            // 
            panelRente.ClientArea.Controls.Add(naBeitragRV);
            panelRente.ClientArea.Controls.Add(label14);
            panelRente.Location = new System.Drawing.Point(2, 4);
            panelRente.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            panelRente.Name = "panelRente";
            panelRente.Size = new System.Drawing.Size(384, 22);
            panelRente.TabIndex = 71;
            // 
            // naBeitragRV
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = TextTrimming.None;
            naBeitragRV.Appearance = appearance4;
            naBeitragRV.AutoSize = false;
            naBeitragRV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            naBeitragRV.Location = new System.Drawing.Point(292, 0);
            naBeitragRV.Name = "naBeitragRV";
            naBeitragRV.PromptChar = ' ';
            naBeitragRV.ReadOnly = true;
            naBeitragRV.Size = new System.Drawing.Size(88, 22);
            naBeitragRV.TabIndex = 34;
            naBeitragRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naBeitragRV.TabStop = false;
            // 
            // label14
            // 
            label14.BackColor = System.Drawing.Color.Transparent;
            label14.Location = new System.Drawing.Point(8, 0);
            label14.Name = "label14";
            label14.Size = new System.Drawing.Size(277, 22);
            label14.TabIndex = 33;
            label14.Text = "Arbeitnehmerbeitrag Rentenversicherung";
            // 
            // panelAV.ClientArea
            // 
            panelAV.ClientArea.Controls.Add(naBeitragAV);
            panelAV.ClientArea.Controls.Add(label16);
            panelAV.Location = new System.Drawing.Point(2, 30);
            panelAV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            panelAV.Name = "panelAV";
            panelAV.Size = new System.Drawing.Size(384, 22);
            panelAV.TabIndex = 72;
            // 
            // naBeitragAV
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = TextTrimming.None;
            naBeitragAV.Appearance = appearance1;
            naBeitragAV.AutoSize = false;
            naBeitragAV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            naBeitragAV.Location = new System.Drawing.Point(292, 0);
            naBeitragAV.Name = "naBeitragAV";
            naBeitragAV.PromptChar = ' ';
            naBeitragAV.ReadOnly = true;
            naBeitragAV.Size = new System.Drawing.Size(88, 22);
            naBeitragAV.TabIndex = 38;
            naBeitragAV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naBeitragAV.TabStop = false;
            // 
            // label16
            // 
            label16.BackColor = System.Drawing.Color.Transparent;
            label16.Location = new System.Drawing.Point(8, 0);
            label16.Name = "label16";
            label16.Size = new System.Drawing.Size(277, 22);
            label16.TabIndex = 37;
            label16.Text = "Arbeitnehmerbeitrag Arbeitslosenversicherung";
            // 
            // pnlKrankversicherung.ClientArea
            // 
            pnlKrankversicherung.ClientArea.Controls.Add(naBeitragKV);
            pnlKrankversicherung.ClientArea.Controls.Add(label18);
            pnlKrankversicherung.Location = new System.Drawing.Point(2, 56);
            pnlKrankversicherung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            pnlKrankversicherung.Name = "pnlKrankversicherung";
            pnlKrankversicherung.Size = new System.Drawing.Size(384, 22);
            pnlKrankversicherung.TabIndex = 73;
            // 
            // naBeitragKV
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = TextTrimming.None;
            naBeitragKV.Appearance = appearance2;
            naBeitragKV.AutoSize = false;
            naBeitragKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            naBeitragKV.Location = new System.Drawing.Point(292, 0);
            naBeitragKV.Name = "naBeitragKV";
            naBeitragKV.PromptChar = ' ';
            naBeitragKV.ReadOnly = true;
            naBeitragKV.Size = new System.Drawing.Size(88, 22);
            naBeitragKV.TabIndex = 43;
            naBeitragKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naBeitragKV.TabStop = false;
            // 
            // label18
            // 
            label18.BackColor = System.Drawing.Color.Transparent;
            label18.Location = new System.Drawing.Point(8, 0);
            label18.Name = "label18";
            label18.Size = new System.Drawing.Size(277, 22);
            label18.TabIndex = 41;
            label18.Text = "Arbeitnehmerbeitrag Krankenversicherung";
            // 
            // pnlPflege.ClientArea
            // 
            pnlPflege.ClientArea.Controls.Add(naBeitragPV);
            pnlPflege.ClientArea.Controls.Add(label6);
            pnlPflege.Location = new System.Drawing.Point(2, 82);
            pnlPflege.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            pnlPflege.Name = "pnlPflege";
            pnlPflege.Size = new System.Drawing.Size(384, 22);
            pnlPflege.TabIndex = 74;
            // 
            // naBeitragPV
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = TextTrimming.None;
            naBeitragPV.Appearance = appearance3;
            naBeitragPV.AutoSize = false;
            naBeitragPV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            naBeitragPV.Location = new System.Drawing.Point(292, 0);
            naBeitragPV.Name = "naBeitragPV";
            naBeitragPV.PromptChar = ' ';
            naBeitragPV.ReadOnly = true;
            naBeitragPV.Size = new System.Drawing.Size(88, 22);
            naBeitragPV.TabIndex = 43;
            naBeitragPV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naBeitragPV.TabStop = false;
            // 
            // label6
            // 
            label6.BackColor = System.Drawing.Color.Transparent;
            label6.Location = new System.Drawing.Point(8, 0);
            label6.Name = "label6";
            label6.Size = new System.Drawing.Size(277, 22);
            label6.TabIndex = 41;
            label6.Text = "Arbeitnehmerbeitrag Pflegeversicherung";
            // 
            // flowLayoutPanel1.ClientArea
            // 
            flowLayoutPanel1.ClientArea.Controls.Add(panelRente);
            flowLayoutPanel1.ClientArea.Controls.Add(panelAV);
            flowLayoutPanel1.ClientArea.Controls.Add(pnlKrankversicherung);
            flowLayoutPanel1.ClientArea.Controls.Add(pnlPflege);
            flowLayoutPanel1.Location = new System.Drawing.Point(12, 38);
            flowLayoutPanel1.Name = "flowLayoutPanel1";
            flowLayoutPanel1.Size = new System.Drawing.Size(391, 119);
            flowLayoutPanel1.TabIndex = 75;
            // 
            // ultraFlowLayoutManager1
            // 
            ultraFlowLayoutManager1.ContainerControl = flowLayoutPanel1.ClientArea;
            ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // DetailSVDaten
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            ClientSize = new System.Drawing.Size(415, 210);
            Controls.Add(flowLayoutPanel1);
            Name = "DetailSVDaten";
            Titel = "SV-rechtliche Abzüge";
            Controls.SetChildIndex(pnlHeader, 0);
            Controls.SetChildIndex(btnAbbrechen, 0);
            Controls.SetChildIndex(btnOk, 0);
            Controls.SetChildIndex(flowLayoutPanel1, 0);
            pnlHeader.ClientArea.ResumeLayout(false);
            pnlHeader.ClientArea.PerformLayout();
            pnlHeader.ResumeLayout(false);
            panelRente.ClientArea.ResumeLayout(false);
            panelRente.ResumeLayout(false);
            ((ISupportInitialize)(naBeitragRV)).EndInit();
            panelAV.ClientArea.ResumeLayout(false);
            panelAV.ResumeLayout(false);
            ((ISupportInitialize)(naBeitragAV)).EndInit();
            pnlKrankversicherung.ClientArea.ResumeLayout(false);
            pnlKrankversicherung.ResumeLayout(false);
            ((ISupportInitialize)(naBeitragKV)).EndInit();
            pnlPflege.ClientArea.ResumeLayout(false);
            pnlPflege.ResumeLayout(false);
            ((ISupportInitialize)(naBeitragPV)).EndInit();
            flowLayoutPanel1.ClientArea.ResumeLayout(false);
            flowLayoutPanel1.ResumeLayout(false);
            ((ISupportInitialize)(ultraFlowLayoutManager1)).EndInit();
            ResumeLayout(false);
        }

        #endregion
        private UltraPanel panelRente;
        private Common_UI.Components.Input.CurrencyInput naBeitragRV;
        private UltraLabel label14;
        private UltraPanel panelAV;
        private Common_UI.Components.Input.CurrencyInput naBeitragAV;
        private UltraLabel label16;
        private UltraPanel pnlKrankversicherung;
        private Common_UI.Components.Input.CurrencyInput naBeitragKV;
        private UltraLabel label18;
        private UltraPanel pnlPflege;
        private Common_UI.Components.Input.CurrencyInput naBeitragPV;
        private UltraLabel label6;
        private UltraPanel flowLayoutPanel1;
        private UltraFlowLayoutManager ultraFlowLayoutManager1;
    }
}
