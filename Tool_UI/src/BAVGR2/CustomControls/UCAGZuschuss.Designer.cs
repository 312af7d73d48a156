using Infragistics.Win;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;

namespace Tool_UI.BAVGR2.CustomControls
{
    public class UCAGZuschuss : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        private UltraPanel flowLayoutPanel1;
        private UltraPanel panelGehalt;
        private CurrencyInput naVLArbeitgeberbeitrag;
        private UltraPanel panelVLAGZuschuss;
        private CurrencyInput naAGZuschussProzentEuro;
        private UltraPanel panelBAVAGZuschuss;
        private CurrencyInput naFixerAGZuschuss;
        private UltraPanel panelAV;
        private UltraPanel pnlKrankversicherung;
        private CurrencyInput naWeitergabeAGErsparnis;
        private CurrencyInput naAGzuschuss;
        private UltraPanel panel1;
        private UltraLabel lblVorschlag;



        private UltraFlowLayoutManager ultraFlowLayoutManager1;

        private IContainer components;

        public UCAGZuschuss()
        {
            this.InitializeComponent();
        }

        public void setData(Common_Core.Model.Adapter.BAV.Output.IOutputBAV outputBav, decimal fixerZuschuss, int vorschlag, bool isUseVorschlaege)
        {
            lblVorschlag.Text = "Vorschlag " + vorschlag;
            if(!isUseVorschlaege) {
              switch(vorschlag){
              case 1:
                lblVorschlag.Text = "bAV-Weg 1";
                break;
              case 2:
                lblVorschlag.Text = "bAV-Weg 2";
                break;
              case 3:
                lblVorschlag.Text = "bAV-Weg 1 + 2";
                break;
              }
            }  
            
            naVLArbeitgeberbeitrag.Value = outputBav.getAGBeitragVLUmwandlung();

            naAGZuschussProzentEuro.Value = outputBav.getAGBeitragProzentEuro();

            naFixerAGZuschuss.Value = fixerZuschuss;

            naWeitergabeAGErsparnis.Value = outputBav.getAGBeitragSVErsparnis();            
            
            naAGzuschuss.Value = outputBav.getOutputBAV_NachUmwandlung().getBAVBeitragAG();
        }



        private void InitializeComponent()
        {
      this.components = new System.ComponentModel.Container();
      Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
      this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
      this.panel1 = new Infragistics.Win.Misc.UltraPanel();
      this.lblVorschlag = new Infragistics.Win.Misc.UltraLabel();
      this.panelVLAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
      this.naAGZuschussProzentEuro = new Common_UI.Components.Input.CurrencyInput();
      this.panelBAVAGZuschuss = new Infragistics.Win.Misc.UltraPanel();
      this.naFixerAGZuschuss = new Common_UI.Components.Input.CurrencyInput();
      this.panelGehalt = new Infragistics.Win.Misc.UltraPanel();
      this.naVLArbeitgeberbeitrag = new Common_UI.Components.Input.CurrencyInput();
      this.panelAV = new Infragistics.Win.Misc.UltraPanel();
      this.naWeitergabeAGErsparnis = new Common_UI.Components.Input.CurrencyInput();
      this.pnlKrankversicherung = new Infragistics.Win.Misc.UltraPanel();
      this.naAGzuschuss = new Common_UI.Components.Input.CurrencyInput();
      this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
      this.flowLayoutPanel1.ClientArea.SuspendLayout();
      this.flowLayoutPanel1.SuspendLayout();
      this.panel1.ClientArea.SuspendLayout();
      this.panel1.SuspendLayout();
      this.panelVLAGZuschuss.ClientArea.SuspendLayout();
      this.panelVLAGZuschuss.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.naAGZuschussProzentEuro)).BeginInit();
      this.panelBAVAGZuschuss.ClientArea.SuspendLayout();
      this.panelBAVAGZuschuss.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.naFixerAGZuschuss)).BeginInit();
      this.panelGehalt.ClientArea.SuspendLayout();
      this.panelGehalt.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.naVLArbeitgeberbeitrag)).BeginInit();
      this.panelAV.ClientArea.SuspendLayout();
      this.panelAV.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.naWeitergabeAGErsparnis)).BeginInit();
      this.pnlKrankversicherung.ClientArea.SuspendLayout();
      this.pnlKrankversicherung.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.naAGzuschuss)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
      this.SuspendLayout();
      // 
      // flowLayoutPanel1
      // 
      // 
      // flowLayoutPanel1.ClientArea
      // 
      this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
      this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelVLAGZuschuss);
      this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelBAVAGZuschuss);
      this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelGehalt);
      this.flowLayoutPanel1.ClientArea.Controls.Add(this.panelAV);
      this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKrankversicherung);
      this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
      this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
      this.flowLayoutPanel1.Name = "flowLayoutPanel1";
      this.flowLayoutPanel1.Size = new System.Drawing.Size(88, 175);
      this.flowLayoutPanel1.TabIndex = 68;
      // 
      // panel1
      // 
      // 
      // panel1.ClientArea
      // 
      this.panel1.ClientArea.Controls.Add(this.lblVorschlag);
      this.panel1.Location = new System.Drawing.Point(0, 4);
      this.panel1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
      this.panel1.Name = "panel1";
      this.panel1.Size = new System.Drawing.Size(88, 22);
      this.panel1.TabIndex = 58;
      // 
      // lblVorschlag
      // 
      this.lblVorschlag.Location = new System.Drawing.Point(0, 0);
      this.lblVorschlag.Name = "lblVorschlag";
      this.lblVorschlag.Size = new System.Drawing.Size(88, 22);
      this.lblVorschlag.TabIndex = 0;
      this.lblVorschlag.Text = "Vorschlag 1";
      // 
      // panelVLAGZuschuss
      // 
      // 
      // panelVLAGZuschuss.ClientArea
      // 
      this.panelVLAGZuschuss.ClientArea.Controls.Add(this.naAGZuschussProzentEuro);
      this.panelVLAGZuschuss.Location = new System.Drawing.Point(0, 30);
      this.panelVLAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
      this.panelVLAGZuschuss.Name = "panelVLAGZuschuss";
      this.panelVLAGZuschuss.Size = new System.Drawing.Size(88, 22);
      this.panelVLAGZuschuss.TabIndex = 0;
      // 
      // naAGZuschussProzentEuro
      // 
      appearance34.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      appearance34.ForeColor = System.Drawing.SystemColors.ControlText;
      appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      this.naAGZuschussProzentEuro.Appearance = appearance34;
      this.naAGZuschussProzentEuro.AutoSize = false;
      this.naAGZuschussProzentEuro.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      this.naAGZuschussProzentEuro.Location = new System.Drawing.Point(0, 0);
      this.naAGZuschussProzentEuro.MaskInput = "{currency:-9.2}";
      this.naAGZuschussProzentEuro.Name = "naAGZuschussProzentEuro";
      this.naAGZuschussProzentEuro.PromptChar = ' ';
      this.naAGZuschussProzentEuro.ReadOnly = true;
      this.naAGZuschussProzentEuro.Size = new System.Drawing.Size(88, 22);
      this.naAGZuschussProzentEuro.TabIndex = 18;
      this.naAGZuschussProzentEuro.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
      this.naAGZuschussProzentEuro.TabStop = false;
      // 
      // panelBAVAGZuschuss
      // 
      // 
      // panelBAVAGZuschuss.ClientArea
      // 
      this.panelBAVAGZuschuss.ClientArea.Controls.Add(this.naFixerAGZuschuss);
      this.panelBAVAGZuschuss.Location = new System.Drawing.Point(0, 56);
      this.panelBAVAGZuschuss.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
      this.panelBAVAGZuschuss.Name = "panelBAVAGZuschuss";
      this.panelBAVAGZuschuss.Size = new System.Drawing.Size(88, 22);
      this.panelBAVAGZuschuss.TabIndex = 1;
      // 
      // naFixerAGZuschuss
      // 
      appearance35.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      appearance35.ForeColor = System.Drawing.SystemColors.ControlText;
      appearance35.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      this.naFixerAGZuschuss.Appearance = appearance35;
      this.naFixerAGZuschuss.AutoSize = false;
      this.naFixerAGZuschuss.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      this.naFixerAGZuschuss.Location = new System.Drawing.Point(0, 0);
      this.naFixerAGZuschuss.MaskInput = "{currency:-9.2}";
      this.naFixerAGZuschuss.Name = "naFixerAGZuschuss";
      this.naFixerAGZuschuss.PromptChar = ' ';
      this.naFixerAGZuschuss.ReadOnly = true;
      this.naFixerAGZuschuss.Size = new System.Drawing.Size(88, 22);
      this.naFixerAGZuschuss.TabIndex = 22;
      this.naFixerAGZuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
      this.naFixerAGZuschuss.TabStop = false;
      // 
      // panelGehalt
      // 
      // 
      // panelGehalt.ClientArea
      // 
      this.panelGehalt.ClientArea.Controls.Add(this.naVLArbeitgeberbeitrag);
      this.panelGehalt.Location = new System.Drawing.Point(0, 82);
      this.panelGehalt.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
      this.panelGehalt.Name = "panelGehalt";
      this.panelGehalt.Size = new System.Drawing.Size(88, 22);
      this.panelGehalt.TabIndex = 1;
      // 
      // naVLArbeitgeberbeitrag
      // 
      appearance36.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      appearance36.ForeColor = System.Drawing.SystemColors.ControlText;
      appearance36.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      this.naVLArbeitgeberbeitrag.Appearance = appearance36;
      this.naVLArbeitgeberbeitrag.AutoSize = false;
      this.naVLArbeitgeberbeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      this.naVLArbeitgeberbeitrag.Location = new System.Drawing.Point(0, 0);
      this.naVLArbeitgeberbeitrag.MaskInput = "{currency:-9.2}";
      this.naVLArbeitgeberbeitrag.Name = "naVLArbeitgeberbeitrag";
      this.naVLArbeitgeberbeitrag.PromptChar = ' ';
      this.naVLArbeitgeberbeitrag.ReadOnly = true;
      this.naVLArbeitgeberbeitrag.Size = new System.Drawing.Size(88, 22);
      this.naVLArbeitgeberbeitrag.TabIndex = 13;
      this.naVLArbeitgeberbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
      this.naVLArbeitgeberbeitrag.TabStop = false;
      // 
      // panelAV
      // 
      // 
      // panelAV.ClientArea
      // 
      this.panelAV.ClientArea.Controls.Add(this.naWeitergabeAGErsparnis);
      this.panelAV.Location = new System.Drawing.Point(0, 108);
      this.panelAV.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
      this.panelAV.Name = "panelAV";
      this.panelAV.Size = new System.Drawing.Size(88, 22);
      this.panelAV.TabIndex = 56;
      // 
      // naWeitergabeAGErsparnis
      // 
      appearance37.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      appearance37.ForeColor = System.Drawing.SystemColors.ControlText;
      appearance37.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      this.naWeitergabeAGErsparnis.Appearance = appearance37;
      this.naWeitergabeAGErsparnis.AutoSize = false;
      this.naWeitergabeAGErsparnis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      this.naWeitergabeAGErsparnis.Location = new System.Drawing.Point(0, 0);
      this.naWeitergabeAGErsparnis.MaskInput = "{currency:-9.2}";
      this.naWeitergabeAGErsparnis.Name = "naWeitergabeAGErsparnis";
      this.naWeitergabeAGErsparnis.PromptChar = ' ';
      this.naWeitergabeAGErsparnis.ReadOnly = true;
      this.naWeitergabeAGErsparnis.Size = new System.Drawing.Size(88, 22);
      this.naWeitergabeAGErsparnis.TabIndex = 38;
      this.naWeitergabeAGErsparnis.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
      this.naWeitergabeAGErsparnis.TabStop = false;
      // 
      // pnlKrankversicherung
      // 
      // 
      // pnlKrankversicherung.ClientArea
      // 
      this.pnlKrankversicherung.ClientArea.Controls.Add(this.naAGzuschuss);
      this.pnlKrankversicherung.Location = new System.Drawing.Point(0, 134);
      this.pnlKrankversicherung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 4);
      this.pnlKrankversicherung.Name = "pnlKrankversicherung";
      this.pnlKrankversicherung.Size = new System.Drawing.Size(88, 22);
      this.pnlKrankversicherung.TabIndex = 57;
      // 
      // naAGzuschuss
      // 
      appearance38.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      appearance38.ForeColor = System.Drawing.SystemColors.ControlText;
      appearance38.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      this.naAGzuschuss.Appearance = appearance38;
      this.naAGzuschuss.AutoSize = false;
      this.naAGzuschuss.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
      this.naAGzuschuss.Location = new System.Drawing.Point(0, 0);
      this.naAGzuschuss.MaskInput = "{currency:-9.2}";
      this.naAGzuschuss.Name = "naAGzuschuss";
      this.naAGzuschuss.PromptChar = ' ';
      this.naAGzuschuss.ReadOnly = true;
      this.naAGzuschuss.Size = new System.Drawing.Size(88, 22);
      this.naAGzuschuss.TabIndex = 43;
      this.naAGzuschuss.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
      this.naAGzuschuss.TabStop = false;
      this.naAGzuschuss.Tag = "inputfieldBoldFont";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // UCAGZuschuss
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.Name = "UCAGZuschuss";
            this.Size = new System.Drawing.Size(88, 175);
            this.Tag = "transparent";
      this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
      this.flowLayoutPanel1.ResumeLayout(false);
      this.panel1.ClientArea.ResumeLayout(false);
      this.panel1.ResumeLayout(false);
      this.panelVLAGZuschuss.ClientArea.ResumeLayout(false);
      this.panelVLAGZuschuss.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.naAGZuschussProzentEuro)).EndInit();
      this.panelBAVAGZuschuss.ClientArea.ResumeLayout(false);
      this.panelBAVAGZuschuss.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.naFixerAGZuschuss)).EndInit();
      this.panelGehalt.ClientArea.ResumeLayout(false);
      this.panelGehalt.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.naVLArbeitgeberbeitrag)).EndInit();
      this.panelAV.ClientArea.ResumeLayout(false);
      this.panelAV.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.naWeitergabeAGErsparnis)).EndInit();
      this.pnlKrankversicherung.ClientArea.ResumeLayout(false);
      this.pnlKrankversicherung.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.naAGzuschuss)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
      this.ResumeLayout(false);

        }
    }
}
