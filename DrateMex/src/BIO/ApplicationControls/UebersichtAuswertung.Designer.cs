using Common_Core.Util;
namespace DrateMex.BIO.ApplicationControls
{
    partial class UebersichtAuswertung
    {
        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label29 = new Infragistics.Win.Misc.UltraLabel();
            this.pbGrau = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.legendeFarben1 = new DrateMex.BIO.CustomControls.LegendeFarben();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.bioPyramide1 = new DrateMex.BIO.Components.BioPyramide.BioPyramide();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.grpSKV = new Infragistics.Win.Misc.UltraGroupBox();
            this.vfSKV = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.pnlsub_SKV = new Infragistics.Win.Misc.UltraPanel();
            this.neBestehendeAbsicherunggesamt_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.neAbsicherungslueckeNachUmsetzung_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_SKV = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label51 = new Infragistics.Win.Misc.UltraLabel();
            this.btnLegende = new Infragistics.Win.Misc.UltraButton();
            this.label49 = new Infragistics.Win.Misc.UltraLabel();
            this.label30 = new Infragistics.Win.Misc.UltraLabel();
            this.label40 = new Infragistics.Win.Misc.UltraLabel();
            this.grpPflege = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlPflegestufeI = new Infragistics.Win.Misc.UltraPanel();
            this.label37 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlsub_PFI = new Infragistics.Win.Misc.UltraPanel();
            this.label45 = new Infragistics.Win.Misc.UltraLabel();
            this.label44 = new Infragistics.Win.Misc.UltraLabel();
            this.label32 = new Infragistics.Win.Misc.UltraLabel();
            this.neBestehendeAbsicherunggesamt_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.neAbsicherungslueckeNachUmsetzung_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_PFI = new Common_UI.Components.Input.CurrencyInput();
            this.vfPFI = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.grpBUS_GFV_EU = new Infragistics.Win.Misc.UltraGroupBox();
            this.label50 = new Infragistics.Win.Misc.UltraLabel();
            this.detailArbeitskraft = new Common_UI.ButtonControls.CalcButton();
            this.label42 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlEU = new Infragistics.Win.Misc.UltraPanel();
            this.pnlsub_EU = new Infragistics.Win.Misc.UltraPanel();
            this.label31 = new Infragistics.Win.Misc.UltraLabel();
            this.label28 = new Infragistics.Win.Misc.UltraLabel();
            this.label27 = new Infragistics.Win.Misc.UltraLabel();
            this.neBestehendeAbsicherunggesamt_EU = new Common_UI.Components.Input.CurrencyInput();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.neAbsicherungslueckeNachUmsetzung_EU = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_EU = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_EU = new Common_UI.Components.Input.CurrencyInput();
            this.vfEU = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGFV = new Infragistics.Win.Misc.UltraPanel();
            this.vfGFV = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.pnlsub_GFV = new Infragistics.Win.Misc.UltraPanel();
            this.label26 = new Infragistics.Win.Misc.UltraLabel();
            this.label25 = new Infragistics.Win.Misc.UltraLabel();
            this.label24 = new Infragistics.Win.Misc.UltraLabel();
            this.neBestehendeAbsicherunggesamt_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neAbsicherungslueckeNachUmsetzung_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_GFV = new Common_UI.Components.Input.CurrencyInput();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBUS = new Infragistics.Win.Misc.UltraPanel();
            this.pnlsub_BUS = new Infragistics.Win.Misc.UltraPanel();
            this.label23 = new Infragistics.Win.Misc.UltraLabel();
            this.label21 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neBestehendeAbsicherunggesamt_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neAbsicherungslueckeNachUmsetzung_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_BUS = new Common_UI.Components.Input.CurrencyInput();
            this.vfBUS = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.grpRLS = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlsub_RLS = new Infragistics.Win.Misc.UltraPanel();
            this.neBestehendeAbsicherunggesamt_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.neAbsicherungslueckeNachUmsetzung_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_RLS = new Common_UI.Components.Input.CurrencyInput();
            this.vfRLS = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.grpKrankentagegeld = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlsub_KTG = new Infragistics.Win.Misc.UltraPanel();
            this.label48 = new Infragistics.Win.Misc.UltraLabel();
            this.label36 = new Infragistics.Win.Misc.UltraLabel();
            this.label35 = new Infragistics.Win.Misc.UltraLabel();
            this.neBestehendeAbsicherunggesamt_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.label20 = new Infragistics.Win.Misc.UltraLabel();
            this.neAbsicherungslueckeNachUmsetzung_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_KTG = new Common_UI.Components.Input.CurrencyInput();
            this.vfKTG = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label38 = new Infragistics.Win.Misc.UltraLabel();
            this.label22 = new Infragistics.Win.Misc.UltraLabel();
            this.grpUnfall = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlsub_Unfall = new Infragistics.Win.Misc.UltraPanel();
            this.neBestehendeAbsicherunggesamt_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.neAbsicherungslueckeNachUmsetzung_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.neUmgesetzteVersicherungssumme_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.neGewuenschteVersicherungssumme_Unfall = new Common_UI.Components.Input.CurrencyInput();
            this.vfUnfall = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.label39 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabPageControl2.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpSKV)).BeginInit();
            this.grpSKV.SuspendLayout();
            this.pnlsub_SKV.ClientArea.SuspendLayout();
            this.pnlsub_SKV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_SKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPflege)).BeginInit();
            this.grpPflege.SuspendLayout();
            this.pnlPflegestufeI.ClientArea.SuspendLayout();
            this.pnlPflegestufeI.SuspendLayout();
            this.pnlsub_PFI.ClientArea.SuspendLayout();
            this.pnlsub_PFI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_PFI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBUS_GFV_EU)).BeginInit();
            this.grpBUS_GFV_EU.SuspendLayout();
            this.pnlEU.ClientArea.SuspendLayout();
            this.pnlEU.SuspendLayout();
            this.pnlsub_EU.ClientArea.SuspendLayout();
            this.pnlsub_EU.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_EU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_EU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_EU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_EU)).BeginInit();
            this.pnlGFV.ClientArea.SuspendLayout();
            this.pnlGFV.SuspendLayout();
            this.pnlsub_GFV.ClientArea.SuspendLayout();
            this.pnlsub_GFV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_GFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_GFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_GFV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_GFV)).BeginInit();
            this.pnlBUS.ClientArea.SuspendLayout();
            this.pnlBUS.SuspendLayout();
            this.pnlsub_BUS.ClientArea.SuspendLayout();
            this.pnlsub_BUS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_BUS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpRLS)).BeginInit();
            this.grpRLS.SuspendLayout();
            this.pnlsub_RLS.ClientArea.SuspendLayout();
            this.pnlsub_RLS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_RLS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKrankentagegeld)).BeginInit();
            this.grpKrankentagegeld.SuspendLayout();
            this.pnlsub_KTG.ClientArea.SuspendLayout();
            this.pnlsub_KTG.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_KTG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpUnfall)).BeginInit();
            this.grpUnfall.SuspendLayout();
            this.pnlsub_Unfall.ClientArea.SuspendLayout();
            this.pnlsub_Unfall.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_Unfall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.label29);
            this.ultraTabPageControl2.Controls.Add(this.pbGrau);
            this.ultraTabPageControl2.Controls.Add(this.legendeFarben1);
            this.ultraTabPageControl2.Controls.Add(this.label8);
            this.ultraTabPageControl2.Controls.Add(this.bioPyramide1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(800, 525);
            // 
            // label29
            // 
            this.label29.BackColorInternal = System.Drawing.Color.Transparent;
            this.label29.Location = new System.Drawing.Point(38, 169);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(174, 45);
            this.label29.TabIndex = 193;
            this.label29.Text = "Absicherung nicht sinnvoll/\r\nnicht möglich";
            // 
            // pbGrau
            // 
            this.pbGrau.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbGrau.Location = new System.Drawing.Point(12, 178);
            this.pbGrau.Name = "pbGrau";
            this.pbGrau.Size = new System.Drawing.Size(24, 24);
            this.pbGrau.TabIndex = 192;
            // 
            // legendeFarben1
            // 
            this.legendeFarben1.BackColor = System.Drawing.Color.Transparent;
            this.legendeFarben1.Location = new System.Drawing.Point(9, 52);
            this.legendeFarben1.Name = "legendeFarben1";
            this.legendeFarben1.Size = new System.Drawing.Size(254, 118);
            this.legendeFarben1.Style = null;
            this.legendeFarben1.TabIndex = 43;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(9, 18);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(348, 50);
            this.label8.TabIndex = 41;
            this.label8.Tag = "labelTop";
            this.label8.Text = "Absicherungsbedarf unter Berücksichtigung von Risikofragen, bestehender und neu u" +
                "mgesetzter Absicherung.";
            // 
            // bioPyramide1
            // 
            this.bioPyramide1.BackColor = System.Drawing.Color.Transparent;
            this.bioPyramide1.BorderShadowColor = System.Drawing.Color.Empty;
            this.bioPyramide1.ColorGelb = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(17)))));
            this.bioPyramide1.ColorGrau = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(213)))), ((int)(((byte)(193)))));
            this.bioPyramide1.ColorGruen = System.Drawing.Color.FromArgb(((int)(((byte)(61)))), ((int)(((byte)(175)))), ((int)(((byte)(51)))));
            this.bioPyramide1.ColorMarkiert = System.Drawing.Color.FromArgb(((int)(((byte)(228)))), ((int)(((byte)(31)))), ((int)(((byte)(31)))));
            this.bioPyramide1.ColorRot = System.Drawing.Color.FromArgb(((int)(((byte)(228)))), ((int)(((byte)(31)))), ((int)(((byte)(31)))));
            this.bioPyramide1.ColorTexte = System.Drawing.Color.White;
            this.bioPyramide1.FontSchichten = new System.Drawing.Font("Arial", 16F);
            this.bioPyramide1.Location = new System.Drawing.Point(9, 52);
            this.bioPyramide1.Modus = DrateMex.BIO.Components.BioPyramide.Modus.AMPELMODUSMEHRSCHICHTIG;
            this.bioPyramide1.Name = "bioPyramide1";
            this.bioPyramide1.Size = new System.Drawing.Size(781, 444);
            this.bioPyramide1.TabIndex = 42;
            this.bioPyramide1.Tag = "ignore";
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.grpSKV);
            this.ultraTabPageControl1.Controls.Add(this.label51);
            this.ultraTabPageControl1.Controls.Add(this.btnLegende);
            this.ultraTabPageControl1.Controls.Add(this.label49);
            this.ultraTabPageControl1.Controls.Add(this.label30);
            this.ultraTabPageControl1.Controls.Add(this.label40);
            this.ultraTabPageControl1.Controls.Add(this.grpPflege);
            this.ultraTabPageControl1.Controls.Add(this.grpBUS_GFV_EU);
            this.ultraTabPageControl1.Controls.Add(this.grpRLS);
            this.ultraTabPageControl1.Controls.Add(this.grpKrankentagegeld);
            this.ultraTabPageControl1.Controls.Add(this.grpUnfall);
            this.ultraTabPageControl1.Controls.Add(this.label4);
            this.ultraTabPageControl1.Controls.Add(this.label7);
            this.ultraTabPageControl1.Controls.Add(this.label2);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(800, 525);
            // 
            // grpSKV
            // 
            this.grpSKV.Controls.Add(this.vfSKV);
            this.grpSKV.Controls.Add(this.pnlsub_SKV);
            this.grpSKV.Controls.Add(this.label6);
            this.grpSKV.Location = new System.Drawing.Point(4, 78);
            this.grpSKV.Name = "grpSKV";
            this.grpSKV.Size = new System.Drawing.Size(795, 37);
            this.grpSKV.TabIndex = 155;
            // 
            // vfSKV
            // 
            this.vfSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfSKV.Location = new System.Drawing.Point(761, 13);
            this.vfSKV.Name = "vfSKV";
            this.vfSKV.Size = new System.Drawing.Size(16, 16);
            this.vfSKV.TabIndex = 120;
            // 
            // pnlsub_SKV
            // 
            // 
            // pnlsub_SKV.ClientArea
            // 
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_SKV);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neAbsicherungslueckeNachUmsetzung_SKV);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_SKV);
            this.pnlsub_SKV.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_SKV);
            this.pnlsub_SKV.Location = new System.Drawing.Point(173, 10);
            this.pnlsub_SKV.Name = "pnlsub_SKV";
            this.pnlsub_SKV.Size = new System.Drawing.Size(582, 22);
            this.pnlsub_SKV.TabIndex = 127;
            // 
            // neBestehendeAbsicherunggesamt_SKV
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherunggesamt_SKV.Appearance = appearance1;
            this.neBestehendeAbsicherunggesamt_SKV.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_SKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBestehendeAbsicherunggesamt_SKV.Location = new System.Drawing.Point(142, 0);
            this.neBestehendeAbsicherunggesamt_SKV.Name = "neBestehendeAbsicherunggesamt_SKV";
            this.neBestehendeAbsicherunggesamt_SKV.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_SKV.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_SKV.Size = new System.Drawing.Size(100, 22);
            this.neBestehendeAbsicherunggesamt_SKV.TabIndex = 119;
            this.neBestehendeAbsicherunggesamt_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_SKV.TabStop = false;
            // 
            // neAbsicherungslueckeNachUmsetzung_SKV
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbsicherungslueckeNachUmsetzung_SKV.Appearance = appearance2;
            this.neAbsicherungslueckeNachUmsetzung_SKV.AutoSize = false;
            this.neAbsicherungslueckeNachUmsetzung_SKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbsicherungslueckeNachUmsetzung_SKV.Location = new System.Drawing.Point(429, 0);
            this.neAbsicherungslueckeNachUmsetzung_SKV.Name = "neAbsicherungslueckeNachUmsetzung_SKV";
            this.neAbsicherungslueckeNachUmsetzung_SKV.PromptChar = ' ';
            this.neAbsicherungslueckeNachUmsetzung_SKV.ReadOnly = true;
            this.neAbsicherungslueckeNachUmsetzung_SKV.Size = new System.Drawing.Size(100, 22);
            this.neAbsicherungslueckeNachUmsetzung_SKV.TabIndex = 3;
            this.neAbsicherungslueckeNachUmsetzung_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbsicherungslueckeNachUmsetzung_SKV.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_SKV
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmgesetzteVersicherungssumme_SKV.Appearance = appearance3;
            this.neUmgesetzteVersicherungssumme_SKV.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_SKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_SKV.Location = new System.Drawing.Point(286, 0);
            this.neUmgesetzteVersicherungssumme_SKV.Name = "neUmgesetzteVersicherungssumme_SKV";
            this.neUmgesetzteVersicherungssumme_SKV.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_SKV.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_SKV.Size = new System.Drawing.Size(100, 22);
            this.neUmgesetzteVersicherungssumme_SKV.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmgesetzteVersicherungssumme_SKV.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_SKV
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteVersicherungssumme_SKV.Appearance = appearance4;
            this.neGewuenschteVersicherungssumme_SKV.AutoSize = false;
            this.neGewuenschteVersicherungssumme_SKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGewuenschteVersicherungssumme_SKV.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_SKV.Name = "neGewuenschteVersicherungssumme_SKV";
            this.neGewuenschteVersicherungssumme_SKV.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_SKV.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_SKV.Size = new System.Drawing.Size(100, 22);
            this.neGewuenschteVersicherungssumme_SKV.TabIndex = 117;
            this.neGewuenschteVersicherungssumme_SKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_SKV.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 10);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(158, 22);
            this.label6.TabIndex = 116;
            this.label6.Tag = "labelBold";
            this.label6.Text = "Schwere Krankheiten";
            // 
            // label51
            // 
            this.label51.Location = new System.Drawing.Point(10, 9);
            this.label51.Name = "label51";
            this.label51.Size = new System.Drawing.Size(526, 22);
            this.label51.TabIndex = 171;
            this.label51.Tag = "labelBold";
            this.label51.Text = "Absicherungsbedarf nach Risikofragen, bestehender und neu umgesetzter Absicherung" +
                ":";
            // 
            // btnLegende
            // 
            appearance5.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnLegende.Appearance = appearance5;
            this.btnLegende.BackColorInternal = System.Drawing.Color.White;
            this.btnLegende.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnLegende.Location = new System.Drawing.Point(707, 7);
            this.btnLegende.Name = "btnLegende";
            this.btnLegende.Size = new System.Drawing.Size(91, 24);
            this.btnLegende.TabIndex = 170;
            this.btnLegende.Tag = "buttonDefault";
            this.btnLegende.Text = "Legende";
            this.btnLegende.Click += new System.EventHandler(this.btnLegende_Click);
            // 
            // label49
            // 
            this.label49.Location = new System.Drawing.Point(747, 41);
            this.label49.Name = "label49";
            this.label49.Size = new System.Drawing.Size(50, 41);
            this.label49.TabIndex = 169;
            this.label49.Tag = "labelBoldCenter";
            this.label49.Text = "Bedarf";
            // 
            // label30
            // 
            this.label30.Location = new System.Drawing.Point(319, 41);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(120, 41);
            this.label30.TabIndex = 168;
            this.label30.Tag = "labelBoldCenter";
            this.label30.Text = "abzgl. bestehende Absicherung";
            // 
            // label40
            // 
            this.label40.Location = new System.Drawing.Point(598, 41);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(120, 41);
            this.label40.TabIndex = 167;
            this.label40.Tag = "labelBoldCenter";
            this.label40.Text = "Absicherungslücke nach Umsetzung";
            // 
            // grpPflege
            // 
            this.grpPflege.Controls.Add(this.pnlPflegestufeI);
            this.grpPflege.Location = new System.Drawing.Point(4, 299);
            this.grpPflege.Name = "grpPflege";
            this.grpPflege.Size = new System.Drawing.Size(795, 37);
            this.grpPflege.TabIndex = 158;
            // 
            // pnlPflegestufeI
            // 
            // 
            // pnlPflegestufeI.ClientArea
            // 
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.label37);
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.pnlsub_PFI);
            this.pnlPflegestufeI.ClientArea.Controls.Add(this.vfPFI);
            this.pnlPflegestufeI.Location = new System.Drawing.Point(6, 10);
            this.pnlPflegestufeI.Name = "pnlPflegestufeI";
            this.pnlPflegestufeI.Size = new System.Drawing.Size(778, 22);
            this.pnlPflegestufeI.TabIndex = 0;
            // 
            // label37
            // 
            this.label37.Location = new System.Drawing.Point(0, 0);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(95, 22);
            this.label37.TabIndex = 126;
            this.label37.Tag = "labelBold";
            this.label37.Text = "Pflegefall";
            // 
            // pnlsub_PFI
            // 
            // 
            // pnlsub_PFI.ClientArea
            // 
            this.pnlsub_PFI.ClientArea.Controls.Add(this.label45);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.label44);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.label32);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_PFI);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.label17);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neAbsicherungslueckeNachUmsetzung_PFI);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_PFI);
            this.pnlsub_PFI.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_PFI);
            this.pnlsub_PFI.Location = new System.Drawing.Point(167, 0);
            this.pnlsub_PFI.Name = "pnlsub_PFI";
            this.pnlsub_PFI.Size = new System.Drawing.Size(582, 22);
            this.pnlsub_PFI.TabIndex = 125;
            // 
            // label45
            // 
            this.label45.Location = new System.Drawing.Point(390, 0);
            this.label45.Name = "label45";
            this.label45.Size = new System.Drawing.Size(29, 22);
            this.label45.TabIndex = 139;
            this.label45.Text = "p.M.";
            // 
            // label44
            // 
            this.label44.Location = new System.Drawing.Point(533, 0);
            this.label44.Name = "label44";
            this.label44.Size = new System.Drawing.Size(29, 22);
            this.label44.TabIndex = 138;
            this.label44.Text = "p.M.";
            // 
            // label32
            // 
            this.label32.Location = new System.Drawing.Point(246, 0);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(29, 22);
            this.label32.TabIndex = 137;
            this.label32.Text = "p.M.";
            // 
            // neBestehendeAbsicherunggesamt_PFI
            // 
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherunggesamt_PFI.Appearance = appearance6;
            this.neBestehendeAbsicherunggesamt_PFI.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_PFI.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBestehendeAbsicherunggesamt_PFI.Location = new System.Drawing.Point(142, 0);
            this.neBestehendeAbsicherunggesamt_PFI.Name = "neBestehendeAbsicherunggesamt_PFI";
            this.neBestehendeAbsicherunggesamt_PFI.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_PFI.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_PFI.Size = new System.Drawing.Size(100, 22);
            this.neBestehendeAbsicherunggesamt_PFI.TabIndex = 136;
            this.neBestehendeAbsicherunggesamt_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_PFI.TabStop = false;
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(104, 0);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(29, 22);
            this.label17.TabIndex = 135;
            this.label17.Text = "p.M.";
            // 
            // neAbsicherungslueckeNachUmsetzung_PFI
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbsicherungslueckeNachUmsetzung_PFI.Appearance = appearance7;
            this.neAbsicherungslueckeNachUmsetzung_PFI.AutoSize = false;
            this.neAbsicherungslueckeNachUmsetzung_PFI.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbsicherungslueckeNachUmsetzung_PFI.Location = new System.Drawing.Point(429, 0);
            this.neAbsicherungslueckeNachUmsetzung_PFI.Name = "neAbsicherungslueckeNachUmsetzung_PFI";
            this.neAbsicherungslueckeNachUmsetzung_PFI.PromptChar = ' ';
            this.neAbsicherungslueckeNachUmsetzung_PFI.ReadOnly = true;
            this.neAbsicherungslueckeNachUmsetzung_PFI.Size = new System.Drawing.Size(100, 22);
            this.neAbsicherungslueckeNachUmsetzung_PFI.TabIndex = 3;
            this.neAbsicherungslueckeNachUmsetzung_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbsicherungslueckeNachUmsetzung_PFI.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_PFI
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmgesetzteVersicherungssumme_PFI.Appearance = appearance8;
            this.neUmgesetzteVersicherungssumme_PFI.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_PFI.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_PFI.Location = new System.Drawing.Point(286, 0);
            this.neUmgesetzteVersicherungssumme_PFI.Name = "neUmgesetzteVersicherungssumme_PFI";
            this.neUmgesetzteVersicherungssumme_PFI.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_PFI.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_PFI.Size = new System.Drawing.Size(100, 22);
            this.neUmgesetzteVersicherungssumme_PFI.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmgesetzteVersicherungssumme_PFI.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_PFI
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteVersicherungssumme_PFI.Appearance = appearance9;
            this.neGewuenschteVersicherungssumme_PFI.AutoSize = false;
            this.neGewuenschteVersicherungssumme_PFI.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGewuenschteVersicherungssumme_PFI.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_PFI.Name = "neGewuenschteVersicherungssumme_PFI";
            this.neGewuenschteVersicherungssumme_PFI.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_PFI.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_PFI.Size = new System.Drawing.Size(100, 22);
            this.neGewuenschteVersicherungssumme_PFI.TabIndex = 129;
            this.neGewuenschteVersicherungssumme_PFI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_PFI.TabStop = false;
            // 
            // vfPFI
            // 
            this.vfPFI.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfPFI.Location = new System.Drawing.Point(755, 3);
            this.vfPFI.Name = "vfPFI";
            this.vfPFI.Size = new System.Drawing.Size(16, 16);
            this.vfPFI.TabIndex = 124;
            // 
            // grpBUS_GFV_EU
            // 
            this.grpBUS_GFV_EU.Controls.Add(this.label50);
            this.grpBUS_GFV_EU.Controls.Add(this.detailArbeitskraft);
            this.grpBUS_GFV_EU.Controls.Add(this.label42);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlEU);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlGFV);
            this.grpBUS_GFV_EU.Controls.Add(this.pnlBUS);
            this.grpBUS_GFV_EU.Location = new System.Drawing.Point(4, 156);
            this.grpBUS_GFV_EU.Name = "grpBUS_GFV_EU";
            this.grpBUS_GFV_EU.Size = new System.Drawing.Size(795, 141);
            this.grpBUS_GFV_EU.TabIndex = 157;
            // 
            // label50
            // 
            this.label50.Location = new System.Drawing.Point(6, 10);
            this.label50.Name = "label50";
            this.label50.Size = new System.Drawing.Size(239, 22);
            this.label50.TabIndex = 121;
            this.label50.Tag = "labelBold";
            this.label50.Text = "Verlust der Arbeitskraft";
            // 
            // detailArbeitskraft
            // 
            appearance10.BackColor = System.Drawing.Color.Blue;
            appearance10.ForeColor = System.Drawing.Color.Blue;
            this.detailArbeitskraft.Appearance = appearance10;
            this.detailArbeitskraft.BackColorInternal = System.Drawing.Color.Green;
            this.detailArbeitskraft.ForeColor = System.Drawing.Color.Green;
            this.detailArbeitskraft.Location = new System.Drawing.Point(602, 113);
            this.detailArbeitskraft.Name = "detailArbeitskraft";
            this.detailArbeitskraft.Size = new System.Drawing.Size(100, 22);
            this.detailArbeitskraft.TabIndex = 118;
            this.detailArbeitskraft.TabStop = false;
            this.detailArbeitskraft.Tag = "calcButtonBig";
            this.detailArbeitskraft.Text = "Übersicht";
            this.detailArbeitskraft.Click += new System.EventHandler(this.detailArbeitskraft_Click);
            // 
            // label42
            // 
            this.label42.Location = new System.Drawing.Point(6, 113);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(594, 22);
            this.label42.TabIndex = 117;
            this.label42.Text = "Übersicht zur gesamten Arbeitskraftabsicherung nach bestehender und neu umgesetzt" +
                "er Absicherung";
            // 
            // pnlEU
            // 
            // 
            // pnlEU.ClientArea
            // 
            this.pnlEU.ClientArea.Controls.Add(this.pnlsub_EU);
            this.pnlEU.ClientArea.Controls.Add(this.vfEU);
            this.pnlEU.ClientArea.Controls.Add(this.label12);
            this.pnlEU.Location = new System.Drawing.Point(6, 88);
            this.pnlEU.Name = "pnlEU";
            this.pnlEU.Size = new System.Drawing.Size(778, 22);
            this.pnlEU.TabIndex = 2;
            // 
            // pnlsub_EU
            // 
            // 
            // pnlsub_EU.ClientArea
            // 
            this.pnlsub_EU.ClientArea.Controls.Add(this.label31);
            this.pnlsub_EU.ClientArea.Controls.Add(this.label28);
            this.pnlsub_EU.ClientArea.Controls.Add(this.label27);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_EU);
            this.pnlsub_EU.ClientArea.Controls.Add(this.label16);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neAbsicherungslueckeNachUmsetzung_EU);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_EU);
            this.pnlsub_EU.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_EU);
            this.pnlsub_EU.Location = new System.Drawing.Point(167, 0);
            this.pnlsub_EU.Name = "pnlsub_EU";
            this.pnlsub_EU.Size = new System.Drawing.Size(582, 22);
            this.pnlsub_EU.TabIndex = 125;
            // 
            // label31
            // 
            this.label31.Location = new System.Drawing.Point(390, 0);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(29, 22);
            this.label31.TabIndex = 138;
            this.label31.Text = "p.M.";
            // 
            // label28
            // 
            this.label28.Location = new System.Drawing.Point(533, 0);
            this.label28.Name = "label28";
            this.label28.Size = new System.Drawing.Size(29, 22);
            this.label28.TabIndex = 137;
            this.label28.Text = "p.M.";
            // 
            // label27
            // 
            this.label27.Location = new System.Drawing.Point(246, 0);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(29, 22);
            this.label27.TabIndex = 136;
            this.label27.Text = "p.M.";
            // 
            // neBestehendeAbsicherunggesamt_EU
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherunggesamt_EU.Appearance = appearance11;
            this.neBestehendeAbsicherunggesamt_EU.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_EU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBestehendeAbsicherunggesamt_EU.Location = new System.Drawing.Point(142, 0);
            this.neBestehendeAbsicherunggesamt_EU.Name = "neBestehendeAbsicherunggesamt_EU";
            this.neBestehendeAbsicherunggesamt_EU.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_EU.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_EU.Size = new System.Drawing.Size(100, 22);
            this.neBestehendeAbsicherunggesamt_EU.TabIndex = 135;
            this.neBestehendeAbsicherunggesamt_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_EU.TabStop = false;
            // 
            // label16
            // 
            this.label16.Location = new System.Drawing.Point(104, 0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(29, 22);
            this.label16.TabIndex = 134;
            this.label16.Text = "p.M.";
            // 
            // neAbsicherungslueckeNachUmsetzung_EU
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbsicherungslueckeNachUmsetzung_EU.Appearance = appearance12;
            this.neAbsicherungslueckeNachUmsetzung_EU.AutoSize = false;
            this.neAbsicherungslueckeNachUmsetzung_EU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbsicherungslueckeNachUmsetzung_EU.Location = new System.Drawing.Point(429, 0);
            this.neAbsicherungslueckeNachUmsetzung_EU.Name = "neAbsicherungslueckeNachUmsetzung_EU";
            this.neAbsicherungslueckeNachUmsetzung_EU.PromptChar = ' ';
            this.neAbsicherungslueckeNachUmsetzung_EU.ReadOnly = true;
            this.neAbsicherungslueckeNachUmsetzung_EU.Size = new System.Drawing.Size(100, 22);
            this.neAbsicherungslueckeNachUmsetzung_EU.TabIndex = 3;
            this.neAbsicherungslueckeNachUmsetzung_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbsicherungslueckeNachUmsetzung_EU.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_EU
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmgesetzteVersicherungssumme_EU.Appearance = appearance13;
            this.neUmgesetzteVersicherungssumme_EU.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_EU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_EU.Location = new System.Drawing.Point(286, 0);
            this.neUmgesetzteVersicherungssumme_EU.Name = "neUmgesetzteVersicherungssumme_EU";
            this.neUmgesetzteVersicherungssumme_EU.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_EU.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_EU.Size = new System.Drawing.Size(100, 22);
            this.neUmgesetzteVersicherungssumme_EU.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmgesetzteVersicherungssumme_EU.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_EU
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteVersicherungssumme_EU.Appearance = appearance14;
            this.neGewuenschteVersicherungssumme_EU.AutoSize = false;
            this.neGewuenschteVersicherungssumme_EU.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGewuenschteVersicherungssumme_EU.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_EU.Name = "neGewuenschteVersicherungssumme_EU";
            this.neGewuenschteVersicherungssumme_EU.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_EU.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_EU.Size = new System.Drawing.Size(100, 22);
            this.neGewuenschteVersicherungssumme_EU.TabIndex = 129;
            this.neGewuenschteVersicherungssumme_EU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_EU.TabStop = false;
            // 
            // vfEU
            // 
            this.vfEU.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfEU.Location = new System.Drawing.Point(755, 3);
            this.vfEU.Name = "vfEU";
            this.vfEU.Size = new System.Drawing.Size(16, 16);
            this.vfEU.TabIndex = 124;
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(0, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(158, 22);
            this.label12.TabIndex = 120;
            this.label12.Text = "Erwerbsunfähigkeit";
            // 
            // pnlGFV
            // 
            // 
            // pnlGFV.ClientArea
            // 
            this.pnlGFV.ClientArea.Controls.Add(this.vfGFV);
            this.pnlGFV.ClientArea.Controls.Add(this.pnlsub_GFV);
            this.pnlGFV.ClientArea.Controls.Add(this.label11);
            this.pnlGFV.Location = new System.Drawing.Point(6, 62);
            this.pnlGFV.Name = "pnlGFV";
            this.pnlGFV.Size = new System.Drawing.Size(778, 22);
            this.pnlGFV.TabIndex = 1;
            // 
            // vfGFV
            // 
            this.vfGFV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfGFV.Location = new System.Drawing.Point(755, 3);
            this.vfGFV.Name = "vfGFV";
            this.vfGFV.Size = new System.Drawing.Size(16, 16);
            this.vfGFV.TabIndex = 124;
            // 
            // pnlsub_GFV
            // 
            // 
            // pnlsub_GFV.ClientArea
            // 
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label26);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label25);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label24);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_GFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.label5);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neAbsicherungslueckeNachUmsetzung_GFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_GFV);
            this.pnlsub_GFV.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_GFV);
            this.pnlsub_GFV.Location = new System.Drawing.Point(167, 0);
            this.pnlsub_GFV.Name = "pnlsub_GFV";
            this.pnlsub_GFV.Size = new System.Drawing.Size(582, 22);
            this.pnlsub_GFV.TabIndex = 126;
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(390, 0);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(29, 22);
            this.label26.TabIndex = 138;
            this.label26.Text = "p.M.";
            // 
            // label25
            // 
            this.label25.Location = new System.Drawing.Point(533, 0);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(29, 22);
            this.label25.TabIndex = 137;
            this.label25.Text = "p.M.";
            // 
            // label24
            // 
            this.label24.Location = new System.Drawing.Point(246, 0);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(29, 22);
            this.label24.TabIndex = 136;
            this.label24.Text = "p.M.";
            // 
            // neBestehendeAbsicherunggesamt_GFV
            // 
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherunggesamt_GFV.Appearance = appearance15;
            this.neBestehendeAbsicherunggesamt_GFV.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_GFV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBestehendeAbsicherunggesamt_GFV.Location = new System.Drawing.Point(142, 0);
            this.neBestehendeAbsicherunggesamt_GFV.Name = "neBestehendeAbsicherunggesamt_GFV";
            this.neBestehendeAbsicherunggesamt_GFV.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_GFV.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_GFV.Size = new System.Drawing.Size(100, 22);
            this.neBestehendeAbsicherunggesamt_GFV.TabIndex = 135;
            this.neBestehendeAbsicherunggesamt_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_GFV.TabStop = false;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(104, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(29, 22);
            this.label5.TabIndex = 134;
            this.label5.Text = "p.M.";
            // 
            // neAbsicherungslueckeNachUmsetzung_GFV
            // 
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbsicherungslueckeNachUmsetzung_GFV.Appearance = appearance16;
            this.neAbsicherungslueckeNachUmsetzung_GFV.AutoSize = false;
            this.neAbsicherungslueckeNachUmsetzung_GFV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbsicherungslueckeNachUmsetzung_GFV.Location = new System.Drawing.Point(429, 0);
            this.neAbsicherungslueckeNachUmsetzung_GFV.Name = "neAbsicherungslueckeNachUmsetzung_GFV";
            this.neAbsicherungslueckeNachUmsetzung_GFV.PromptChar = ' ';
            this.neAbsicherungslueckeNachUmsetzung_GFV.ReadOnly = true;
            this.neAbsicherungslueckeNachUmsetzung_GFV.Size = new System.Drawing.Size(100, 22);
            this.neAbsicherungslueckeNachUmsetzung_GFV.TabIndex = 3;
            this.neAbsicherungslueckeNachUmsetzung_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbsicherungslueckeNachUmsetzung_GFV.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_GFV
            // 
            appearance17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance17.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmgesetzteVersicherungssumme_GFV.Appearance = appearance17;
            this.neUmgesetzteVersicherungssumme_GFV.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_GFV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_GFV.Location = new System.Drawing.Point(286, 0);
            this.neUmgesetzteVersicherungssumme_GFV.Name = "neUmgesetzteVersicherungssumme_GFV";
            this.neUmgesetzteVersicherungssumme_GFV.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_GFV.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_GFV.Size = new System.Drawing.Size(100, 22);
            this.neUmgesetzteVersicherungssumme_GFV.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmgesetzteVersicherungssumme_GFV.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_GFV
            // 
            appearance18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance18.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteVersicherungssumme_GFV.Appearance = appearance18;
            this.neGewuenschteVersicherungssumme_GFV.AutoSize = false;
            this.neGewuenschteVersicherungssumme_GFV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGewuenschteVersicherungssumme_GFV.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_GFV.Name = "neGewuenschteVersicherungssumme_GFV";
            this.neGewuenschteVersicherungssumme_GFV.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_GFV.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_GFV.Size = new System.Drawing.Size(100, 22);
            this.neGewuenschteVersicherungssumme_GFV.TabIndex = 129;
            this.neGewuenschteVersicherungssumme_GFV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_GFV.TabStop = false;
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(0, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(158, 22);
            this.label11.TabIndex = 120;
            this.label11.Text = "Verlust Grundfähigkeiten";
            // 
            // pnlBUS
            // 
            // 
            // pnlBUS.ClientArea
            // 
            this.pnlBUS.ClientArea.Controls.Add(this.pnlsub_BUS);
            this.pnlBUS.ClientArea.Controls.Add(this.vfBUS);
            this.pnlBUS.ClientArea.Controls.Add(this.label10);
            this.pnlBUS.Location = new System.Drawing.Point(6, 36);
            this.pnlBUS.Name = "pnlBUS";
            this.pnlBUS.Size = new System.Drawing.Size(778, 22);
            this.pnlBUS.TabIndex = 0;
            // 
            // pnlsub_BUS
            // 
            // 
            // pnlsub_BUS.ClientArea
            // 
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label23);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label21);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label1);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_BUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.label3);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neAbsicherungslueckeNachUmsetzung_BUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_BUS);
            this.pnlsub_BUS.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_BUS);
            this.pnlsub_BUS.Location = new System.Drawing.Point(167, 0);
            this.pnlsub_BUS.Name = "pnlsub_BUS";
            this.pnlsub_BUS.Size = new System.Drawing.Size(582, 22);
            this.pnlsub_BUS.TabIndex = 127;
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(533, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(29, 22);
            this.label23.TabIndex = 137;
            this.label23.Text = "p.M.";
            // 
            // label21
            // 
            this.label21.Location = new System.Drawing.Point(390, 0);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(29, 22);
            this.label21.TabIndex = 136;
            this.label21.Text = "p.M.";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(246, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(29, 22);
            this.label1.TabIndex = 135;
            this.label1.Text = "p.M.";
            // 
            // neBestehendeAbsicherunggesamt_BUS
            // 
            appearance19.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance19.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherunggesamt_BUS.Appearance = appearance19;
            this.neBestehendeAbsicherunggesamt_BUS.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_BUS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBestehendeAbsicherunggesamt_BUS.Location = new System.Drawing.Point(142, 0);
            this.neBestehendeAbsicherunggesamt_BUS.Name = "neBestehendeAbsicherunggesamt_BUS";
            this.neBestehendeAbsicherunggesamt_BUS.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_BUS.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_BUS.Size = new System.Drawing.Size(100, 22);
            this.neBestehendeAbsicherunggesamt_BUS.TabIndex = 134;
            this.neBestehendeAbsicherunggesamt_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_BUS.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(104, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(29, 22);
            this.label3.TabIndex = 133;
            this.label3.Text = "p.M.";
            // 
            // neAbsicherungslueckeNachUmsetzung_BUS
            // 
            appearance20.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance20.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbsicherungslueckeNachUmsetzung_BUS.Appearance = appearance20;
            this.neAbsicherungslueckeNachUmsetzung_BUS.AutoSize = false;
            this.neAbsicherungslueckeNachUmsetzung_BUS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbsicherungslueckeNachUmsetzung_BUS.Location = new System.Drawing.Point(429, 0);
            this.neAbsicherungslueckeNachUmsetzung_BUS.Name = "neAbsicherungslueckeNachUmsetzung_BUS";
            this.neAbsicherungslueckeNachUmsetzung_BUS.PromptChar = ' ';
            this.neAbsicherungslueckeNachUmsetzung_BUS.ReadOnly = true;
            this.neAbsicherungslueckeNachUmsetzung_BUS.Size = new System.Drawing.Size(100, 22);
            this.neAbsicherungslueckeNachUmsetzung_BUS.TabIndex = 3;
            this.neAbsicherungslueckeNachUmsetzung_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbsicherungslueckeNachUmsetzung_BUS.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_BUS
            // 
            appearance21.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance21.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmgesetzteVersicherungssumme_BUS.Appearance = appearance21;
            this.neUmgesetzteVersicherungssumme_BUS.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_BUS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_BUS.Location = new System.Drawing.Point(286, 0);
            this.neUmgesetzteVersicherungssumme_BUS.Name = "neUmgesetzteVersicherungssumme_BUS";
            this.neUmgesetzteVersicherungssumme_BUS.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_BUS.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_BUS.Size = new System.Drawing.Size(100, 22);
            this.neUmgesetzteVersicherungssumme_BUS.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmgesetzteVersicherungssumme_BUS.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_BUS
            // 
            appearance22.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance22.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance22.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteVersicherungssumme_BUS.Appearance = appearance22;
            this.neGewuenschteVersicherungssumme_BUS.AutoSize = false;
            this.neGewuenschteVersicherungssumme_BUS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGewuenschteVersicherungssumme_BUS.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_BUS.Name = "neGewuenschteVersicherungssumme_BUS";
            this.neGewuenschteVersicherungssumme_BUS.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_BUS.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_BUS.Size = new System.Drawing.Size(100, 22);
            this.neGewuenschteVersicherungssumme_BUS.TabIndex = 128;
            this.neGewuenschteVersicherungssumme_BUS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_BUS.TabStop = false;
            // 
            // vfBUS
            // 
            this.vfBUS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfBUS.Location = new System.Drawing.Point(755, 3);
            this.vfBUS.Name = "vfBUS";
            this.vfBUS.Size = new System.Drawing.Size(16, 16);
            this.vfBUS.TabIndex = 124;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(0, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(158, 22);
            this.label10.TabIndex = 120;
            this.label10.Text = "Berufsunfähigkeit";
            // 
            // grpRLS
            // 
            this.grpRLS.Controls.Add(this.pnlsub_RLS);
            this.grpRLS.Controls.Add(this.vfRLS);
            this.grpRLS.Controls.Add(this.label9);
            this.grpRLS.Location = new System.Drawing.Point(4, 377);
            this.grpRLS.Name = "grpRLS";
            this.grpRLS.Size = new System.Drawing.Size(795, 37);
            this.grpRLS.TabIndex = 160;
            // 
            // pnlsub_RLS
            // 
            // 
            // pnlsub_RLS.ClientArea
            // 
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_RLS);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neAbsicherungslueckeNachUmsetzung_RLS);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_RLS);
            this.pnlsub_RLS.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_RLS);
            this.pnlsub_RLS.Location = new System.Drawing.Point(173, 10);
            this.pnlsub_RLS.Name = "pnlsub_RLS";
            this.pnlsub_RLS.Size = new System.Drawing.Size(582, 22);
            this.pnlsub_RLS.TabIndex = 126;
            // 
            // neBestehendeAbsicherunggesamt_RLS
            // 
            appearance23.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance23.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance23.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherunggesamt_RLS.Appearance = appearance23;
            this.neBestehendeAbsicherunggesamt_RLS.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_RLS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBestehendeAbsicherunggesamt_RLS.Location = new System.Drawing.Point(142, 0);
            this.neBestehendeAbsicherunggesamt_RLS.Name = "neBestehendeAbsicherunggesamt_RLS";
            this.neBestehendeAbsicherunggesamt_RLS.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_RLS.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_RLS.Size = new System.Drawing.Size(100, 22);
            this.neBestehendeAbsicherunggesamt_RLS.TabIndex = 136;
            this.neBestehendeAbsicherunggesamt_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_RLS.TabStop = false;
            // 
            // neAbsicherungslueckeNachUmsetzung_RLS
            // 
            appearance24.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance24.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance24.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbsicherungslueckeNachUmsetzung_RLS.Appearance = appearance24;
            this.neAbsicherungslueckeNachUmsetzung_RLS.AutoSize = false;
            this.neAbsicherungslueckeNachUmsetzung_RLS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbsicherungslueckeNachUmsetzung_RLS.Location = new System.Drawing.Point(429, 0);
            this.neAbsicherungslueckeNachUmsetzung_RLS.Name = "neAbsicherungslueckeNachUmsetzung_RLS";
            this.neAbsicherungslueckeNachUmsetzung_RLS.PromptChar = ' ';
            this.neAbsicherungslueckeNachUmsetzung_RLS.ReadOnly = true;
            this.neAbsicherungslueckeNachUmsetzung_RLS.Size = new System.Drawing.Size(100, 22);
            this.neAbsicherungslueckeNachUmsetzung_RLS.TabIndex = 3;
            this.neAbsicherungslueckeNachUmsetzung_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbsicherungslueckeNachUmsetzung_RLS.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_RLS
            // 
            appearance25.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance25.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance25.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmgesetzteVersicherungssumme_RLS.Appearance = appearance25;
            this.neUmgesetzteVersicherungssumme_RLS.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_RLS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_RLS.Location = new System.Drawing.Point(286, 0);
            this.neUmgesetzteVersicherungssumme_RLS.Name = "neUmgesetzteVersicherungssumme_RLS";
            this.neUmgesetzteVersicherungssumme_RLS.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_RLS.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_RLS.Size = new System.Drawing.Size(100, 22);
            this.neUmgesetzteVersicherungssumme_RLS.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmgesetzteVersicherungssumme_RLS.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_RLS
            // 
            appearance26.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance26.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance26.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteVersicherungssumme_RLS.Appearance = appearance26;
            this.neGewuenschteVersicherungssumme_RLS.AutoSize = false;
            this.neGewuenschteVersicherungssumme_RLS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGewuenschteVersicherungssumme_RLS.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_RLS.Name = "neGewuenschteVersicherungssumme_RLS";
            this.neGewuenschteVersicherungssumme_RLS.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_RLS.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_RLS.Size = new System.Drawing.Size(100, 22);
            this.neGewuenschteVersicherungssumme_RLS.TabIndex = 120;
            this.neGewuenschteVersicherungssumme_RLS.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_RLS.TabStop = false;
            // 
            // vfRLS
            // 
            this.vfRLS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfRLS.Location = new System.Drawing.Point(761, 13);
            this.vfRLS.Name = "vfRLS";
            this.vfRLS.Size = new System.Drawing.Size(16, 16);
            this.vfRLS.TabIndex = 123;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(6, 10);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(158, 22);
            this.label9.TabIndex = 116;
            this.label9.Tag = "labelBold";
            this.label9.Text = "Todesfall";
            // 
            // grpKrankentagegeld
            // 
            this.grpKrankentagegeld.Controls.Add(this.pnlsub_KTG);
            this.grpKrankentagegeld.Controls.Add(this.vfKTG);
            this.grpKrankentagegeld.Controls.Add(this.label38);
            this.grpKrankentagegeld.Controls.Add(this.label22);
            this.grpKrankentagegeld.Location = new System.Drawing.Point(4, 338);
            this.grpKrankentagegeld.Name = "grpKrankentagegeld";
            this.grpKrankentagegeld.Size = new System.Drawing.Size(795, 37);
            this.grpKrankentagegeld.TabIndex = 159;
            // 
            // pnlsub_KTG
            // 
            // 
            // pnlsub_KTG.ClientArea
            // 
            this.pnlsub_KTG.ClientArea.Controls.Add(this.label48);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.label36);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.label35);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_KTG);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.label20);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neAbsicherungslueckeNachUmsetzung_KTG);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_KTG);
            this.pnlsub_KTG.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_KTG);
            this.pnlsub_KTG.Location = new System.Drawing.Point(173, 10);
            this.pnlsub_KTG.Name = "pnlsub_KTG";
            this.pnlsub_KTG.Size = new System.Drawing.Size(582, 22);
            this.pnlsub_KTG.TabIndex = 127;
            // 
            // label48
            // 
            this.label48.Location = new System.Drawing.Point(390, 0);
            this.label48.Name = "label48";
            this.label48.Size = new System.Drawing.Size(29, 22);
            this.label48.TabIndex = 139;
            this.label48.Text = "p.M.";
            // 
            // label36
            // 
            this.label36.Location = new System.Drawing.Point(533, 0);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(29, 22);
            this.label36.TabIndex = 138;
            this.label36.Text = "p.M.";
            // 
            // label35
            // 
            this.label35.Location = new System.Drawing.Point(246, 0);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(29, 22);
            this.label35.TabIndex = 137;
            this.label35.Text = "p.M.";
            // 
            // neBestehendeAbsicherunggesamt_KTG
            // 
            appearance27.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance27.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance27.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherunggesamt_KTG.Appearance = appearance27;
            this.neBestehendeAbsicherunggesamt_KTG.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_KTG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBestehendeAbsicherunggesamt_KTG.Location = new System.Drawing.Point(142, 0);
            this.neBestehendeAbsicherunggesamt_KTG.Name = "neBestehendeAbsicherunggesamt_KTG";
            this.neBestehendeAbsicherunggesamt_KTG.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_KTG.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_KTG.Size = new System.Drawing.Size(100, 22);
            this.neBestehendeAbsicherunggesamt_KTG.TabIndex = 136;
            this.neBestehendeAbsicherunggesamt_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_KTG.TabStop = false;
            // 
            // label20
            // 
            this.label20.Location = new System.Drawing.Point(104, 0);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(29, 22);
            this.label20.TabIndex = 135;
            this.label20.Text = "p.M.";
            // 
            // neAbsicherungslueckeNachUmsetzung_KTG
            // 
            appearance28.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance28.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance28.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbsicherungslueckeNachUmsetzung_KTG.Appearance = appearance28;
            this.neAbsicherungslueckeNachUmsetzung_KTG.AutoSize = false;
            this.neAbsicherungslueckeNachUmsetzung_KTG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbsicherungslueckeNachUmsetzung_KTG.Location = new System.Drawing.Point(429, 0);
            this.neAbsicherungslueckeNachUmsetzung_KTG.Name = "neAbsicherungslueckeNachUmsetzung_KTG";
            this.neAbsicherungslueckeNachUmsetzung_KTG.PromptChar = ' ';
            this.neAbsicherungslueckeNachUmsetzung_KTG.ReadOnly = true;
            this.neAbsicherungslueckeNachUmsetzung_KTG.Size = new System.Drawing.Size(100, 22);
            this.neAbsicherungslueckeNachUmsetzung_KTG.TabIndex = 3;
            this.neAbsicherungslueckeNachUmsetzung_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbsicherungslueckeNachUmsetzung_KTG.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_KTG
            // 
            appearance29.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance29.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance29.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmgesetzteVersicherungssumme_KTG.Appearance = appearance29;
            this.neUmgesetzteVersicherungssumme_KTG.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_KTG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_KTG.Location = new System.Drawing.Point(286, 0);
            this.neUmgesetzteVersicherungssumme_KTG.Name = "neUmgesetzteVersicherungssumme_KTG";
            this.neUmgesetzteVersicherungssumme_KTG.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_KTG.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_KTG.Size = new System.Drawing.Size(100, 22);
            this.neUmgesetzteVersicherungssumme_KTG.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmgesetzteVersicherungssumme_KTG.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_KTG
            // 
            appearance30.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance30.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance30.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteVersicherungssumme_KTG.Appearance = appearance30;
            this.neGewuenschteVersicherungssumme_KTG.AutoSize = false;
            this.neGewuenschteVersicherungssumme_KTG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGewuenschteVersicherungssumme_KTG.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_KTG.Name = "neGewuenschteVersicherungssumme_KTG";
            this.neGewuenschteVersicherungssumme_KTG.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_KTG.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_KTG.Size = new System.Drawing.Size(100, 22);
            this.neGewuenschteVersicherungssumme_KTG.TabIndex = 129;
            this.neGewuenschteVersicherungssumme_KTG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_KTG.TabStop = false;
            // 
            // vfKTG
            // 
            this.vfKTG.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfKTG.Location = new System.Drawing.Point(761, 13);
            this.vfKTG.Name = "vfKTG";
            this.vfKTG.Size = new System.Drawing.Size(16, 16);
            this.vfKTG.TabIndex = 123;
            // 
            // label38
            // 
            this.label38.Location = new System.Drawing.Point(6, 10);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(158, 22);
            this.label38.TabIndex = 116;
            this.label38.Tag = "labelBold";
            this.label38.Text = "Krankentagegeld";
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(133, 8);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(36, 22);
            this.label22.TabIndex = 132;
            this.label22.Text = "p.M.";
            // 
            // grpUnfall
            // 
            this.grpUnfall.Controls.Add(this.pnlsub_Unfall);
            this.grpUnfall.Controls.Add(this.vfUnfall);
            this.grpUnfall.Controls.Add(this.label39);
            this.grpUnfall.Location = new System.Drawing.Point(4, 117);
            this.grpUnfall.Name = "grpUnfall";
            this.grpUnfall.Size = new System.Drawing.Size(795, 37);
            this.grpUnfall.TabIndex = 156;
            // 
            // pnlsub_Unfall
            // 
            // 
            // pnlsub_Unfall.ClientArea
            // 
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neBestehendeAbsicherunggesamt_Unfall);
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neAbsicherungslueckeNachUmsetzung_Unfall);
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neUmgesetzteVersicherungssumme_Unfall);
            this.pnlsub_Unfall.ClientArea.Controls.Add(this.neGewuenschteVersicherungssumme_Unfall);
            this.pnlsub_Unfall.Location = new System.Drawing.Point(173, 10);
            this.pnlsub_Unfall.Name = "pnlsub_Unfall";
            this.pnlsub_Unfall.Size = new System.Drawing.Size(582, 22);
            this.pnlsub_Unfall.TabIndex = 127;
            // 
            // neBestehendeAbsicherunggesamt_Unfall
            // 
            appearance31.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance31.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance31.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherunggesamt_Unfall.Appearance = appearance31;
            this.neBestehendeAbsicherunggesamt_Unfall.AutoSize = false;
            this.neBestehendeAbsicherunggesamt_Unfall.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBestehendeAbsicherunggesamt_Unfall.Location = new System.Drawing.Point(142, 0);
            this.neBestehendeAbsicherunggesamt_Unfall.Name = "neBestehendeAbsicherunggesamt_Unfall";
            this.neBestehendeAbsicherunggesamt_Unfall.PromptChar = ' ';
            this.neBestehendeAbsicherunggesamt_Unfall.ReadOnly = true;
            this.neBestehendeAbsicherunggesamt_Unfall.Size = new System.Drawing.Size(100, 22);
            this.neBestehendeAbsicherunggesamt_Unfall.TabIndex = 125;
            this.neBestehendeAbsicherunggesamt_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherunggesamt_Unfall.TabStop = false;
            // 
            // neAbsicherungslueckeNachUmsetzung_Unfall
            // 
            appearance32.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance32.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance32.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbsicherungslueckeNachUmsetzung_Unfall.Appearance = appearance32;
            this.neAbsicherungslueckeNachUmsetzung_Unfall.AutoSize = false;
            this.neAbsicherungslueckeNachUmsetzung_Unfall.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAbsicherungslueckeNachUmsetzung_Unfall.Location = new System.Drawing.Point(429, 0);
            this.neAbsicherungslueckeNachUmsetzung_Unfall.Name = "neAbsicherungslueckeNachUmsetzung_Unfall";
            this.neAbsicherungslueckeNachUmsetzung_Unfall.PromptChar = ' ';
            this.neAbsicherungslueckeNachUmsetzung_Unfall.ReadOnly = true;
            this.neAbsicherungslueckeNachUmsetzung_Unfall.Size = new System.Drawing.Size(100, 22);
            this.neAbsicherungslueckeNachUmsetzung_Unfall.TabIndex = 3;
            this.neAbsicherungslueckeNachUmsetzung_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbsicherungslueckeNachUmsetzung_Unfall.TabStop = false;
            // 
            // neUmgesetzteVersicherungssumme_Unfall
            // 
            appearance33.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance33.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance33.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neUmgesetzteVersicherungssumme_Unfall.Appearance = appearance33;
            this.neUmgesetzteVersicherungssumme_Unfall.AutoSize = false;
            this.neUmgesetzteVersicherungssumme_Unfall.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neUmgesetzteVersicherungssumme_Unfall.Location = new System.Drawing.Point(286, 0);
            this.neUmgesetzteVersicherungssumme_Unfall.Name = "neUmgesetzteVersicherungssumme_Unfall";
            this.neUmgesetzteVersicherungssumme_Unfall.PromptChar = ' ';
            this.neUmgesetzteVersicherungssumme_Unfall.ReadOnly = true;
            this.neUmgesetzteVersicherungssumme_Unfall.Size = new System.Drawing.Size(100, 22);
            this.neUmgesetzteVersicherungssumme_Unfall.TabIndex = 2;
            this.neUmgesetzteVersicherungssumme_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neUmgesetzteVersicherungssumme_Unfall.TabStop = false;
            // 
            // neGewuenschteVersicherungssumme_Unfall
            // 
            appearance34.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance34.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGewuenschteVersicherungssumme_Unfall.Appearance = appearance34;
            this.neGewuenschteVersicherungssumme_Unfall.AutoSize = false;
            this.neGewuenschteVersicherungssumme_Unfall.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGewuenschteVersicherungssumme_Unfall.Location = new System.Drawing.Point(0, 0);
            this.neGewuenschteVersicherungssumme_Unfall.Name = "neGewuenschteVersicherungssumme_Unfall";
            this.neGewuenschteVersicherungssumme_Unfall.PromptChar = ' ';
            this.neGewuenschteVersicherungssumme_Unfall.ReadOnly = true;
            this.neGewuenschteVersicherungssumme_Unfall.Size = new System.Drawing.Size(100, 22);
            this.neGewuenschteVersicherungssumme_Unfall.TabIndex = 123;
            this.neGewuenschteVersicherungssumme_Unfall.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGewuenschteVersicherungssumme_Unfall.TabStop = false;
            // 
            // vfUnfall
            // 
            this.vfUnfall.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfUnfall.Location = new System.Drawing.Point(761, 13);
            this.vfUnfall.Name = "vfUnfall";
            this.vfUnfall.Size = new System.Drawing.Size(16, 16);
            this.vfUnfall.TabIndex = 123;
            // 
            // label39
            // 
            this.label39.Location = new System.Drawing.Point(6, 10);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(158, 22);
            this.label39.TabIndex = 116;
            this.label39.Tag = "labelBold";
            this.label39.Text = "Unfall";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(454, 41);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(136, 41);
            this.label4.TabIndex = 165;
            this.label4.Tag = "labelBoldCenter";
            this.label4.Text = "abzgl. neu umgesetzte Absicherung";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(177, 41);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(131, 41);
            this.label7.TabIndex = 163;
            this.label7.Tag = "labelBoldCenter";
            this.label7.Text = "individueller Absicherungsbedarf";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(1, 41);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(136, 41);
            this.label2.TabIndex = 162;
            this.label2.Tag = "labelBold";
            this.label2.Text = "Biometrisches Risiko ";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(15, 15);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(804, 551);
            this.ultraTabControl1.TabIndex = 1;
            ultraTab1.TabPage = this.ultraTabPageControl2;
            ultraTab1.Text = "Pyramide nach Umsetzung";
            ultraTab2.TabPage = this.ultraTabPageControl1;
            ultraTab2.Text = "Ergebnisübersicht";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(800, 525);
            // 
            // UebersichtAuswertung
            // 
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "UebersichtAuswertung";
            this.Size = new System.Drawing.Size(835, 592);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpSKV)).EndInit();
            this.grpSKV.ResumeLayout(false);
            this.pnlsub_SKV.ClientArea.ResumeLayout(false);
            this.pnlsub_SKV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_SKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpPflege)).EndInit();
            this.grpPflege.ResumeLayout(false);
            this.pnlPflegestufeI.ClientArea.ResumeLayout(false);
            this.pnlPflegestufeI.ResumeLayout(false);
            this.pnlsub_PFI.ClientArea.ResumeLayout(false);
            this.pnlsub_PFI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_PFI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBUS_GFV_EU)).EndInit();
            this.grpBUS_GFV_EU.ResumeLayout(false);
            this.pnlEU.ClientArea.ResumeLayout(false);
            this.pnlEU.ResumeLayout(false);
            this.pnlsub_EU.ClientArea.ResumeLayout(false);
            this.pnlsub_EU.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_EU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_EU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_EU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_EU)).EndInit();
            this.pnlGFV.ClientArea.ResumeLayout(false);
            this.pnlGFV.ResumeLayout(false);
            this.pnlsub_GFV.ClientArea.ResumeLayout(false);
            this.pnlsub_GFV.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_GFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_GFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_GFV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_GFV)).EndInit();
            this.pnlBUS.ClientArea.ResumeLayout(false);
            this.pnlBUS.ResumeLayout(false);
            this.pnlsub_BUS.ClientArea.ResumeLayout(false);
            this.pnlsub_BUS.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_BUS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpRLS)).EndInit();
            this.grpRLS.ResumeLayout(false);
            this.pnlsub_RLS.ClientArea.ResumeLayout(false);
            this.pnlsub_RLS.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_RLS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKrankentagegeld)).EndInit();
            this.grpKrankentagegeld.ResumeLayout(false);
            this.pnlsub_KTG.ClientArea.ResumeLayout(false);
            this.pnlsub_KTG.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_KTG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpUnfall)).EndInit();
            this.grpUnfall.ResumeLayout(false);
            this.pnlsub_Unfall.ClientArea.ResumeLayout(false);
            this.pnlsub_Unfall.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherunggesamt_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAbsicherungslueckeNachUmsetzung_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neUmgesetzteVersicherungssumme_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGewuenschteVersicherungssumme_Unfall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private decimal rentenhoeheteilweiseBU;
        private decimal teilweiseErwerbsminderungsrente;
        private decimal volleErwerbsminderungsrente;

        private EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario szenario;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;

        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;

        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private DrateMex.BIO.CustomControls.LegendeFarben legendeFarben1;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Components.BioPyramide.BioPyramide bioPyramide1;
        private Infragistics.Win.Misc.UltraLabel label29;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox pbGrau;
        private Infragistics.Win.Misc.UltraLabel label40;
        private Infragistics.Win.Misc.UltraGroupBox grpPflege;
        private Infragistics.Win.Misc.UltraPanel pnlPflegestufeI;
        private Infragistics.Win.Misc.UltraLabel label37;
        private Infragistics.Win.Misc.UltraPanel pnlsub_PFI;
        private Common_UI.Components.Input.CurrencyInput neAbsicherungslueckeNachUmsetzung_PFI;
        private Common_UI.Components.Input.CurrencyInput neUmgesetzteVersicherungssumme_PFI;
        private CustomControls.VorsorgeFarbe vfPFI;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteVersicherungssumme_PFI;
        private Infragistics.Win.Misc.UltraGroupBox grpBUS_GFV_EU;
        private Common_UI.ButtonControls.CalcButton detailArbeitskraft;
        private Infragistics.Win.Misc.UltraLabel label42;
        private Infragistics.Win.Misc.UltraPanel pnlEU;
        private Infragistics.Win.Misc.UltraPanel pnlsub_EU;
        private Common_UI.Components.Input.CurrencyInput neAbsicherungslueckeNachUmsetzung_EU;
        private Common_UI.Components.Input.CurrencyInput neUmgesetzteVersicherungssumme_EU;
        private CustomControls.VorsorgeFarbe vfEU;
        private Infragistics.Win.Misc.UltraLabel label12;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteVersicherungssumme_EU;
        private Infragistics.Win.Misc.UltraPanel pnlGFV;
        private CustomControls.VorsorgeFarbe vfGFV;
        private Infragistics.Win.Misc.UltraPanel pnlsub_GFV;
        private Common_UI.Components.Input.CurrencyInput neAbsicherungslueckeNachUmsetzung_GFV;
        private Common_UI.Components.Input.CurrencyInput neUmgesetzteVersicherungssumme_GFV;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteVersicherungssumme_GFV;

        private Infragistics.Win.Misc.UltraPanel pnlBUS;
        private Infragistics.Win.Misc.UltraPanel pnlsub_BUS;
        private Common_UI.Components.Input.CurrencyInput neAbsicherungslueckeNachUmsetzung_BUS;
        private Common_UI.Components.Input.CurrencyInput neUmgesetzteVersicherungssumme_BUS;
        private CustomControls.VorsorgeFarbe vfBUS;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteVersicherungssumme_BUS;
        private Infragistics.Win.Misc.UltraGroupBox grpRLS;
        private Infragistics.Win.Misc.UltraPanel pnlsub_RLS;
        private Common_UI.Components.Input.CurrencyInput neAbsicherungslueckeNachUmsetzung_RLS;
        private Common_UI.Components.Input.CurrencyInput neUmgesetzteVersicherungssumme_RLS;
        private CustomControls.VorsorgeFarbe vfRLS;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteVersicherungssumme_RLS;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraGroupBox grpKrankentagegeld;
        private Infragistics.Win.Misc.UltraPanel pnlsub_KTG;
        private Common_UI.Components.Input.CurrencyInput neAbsicherungslueckeNachUmsetzung_KTG;
        private Common_UI.Components.Input.CurrencyInput neUmgesetzteVersicherungssumme_KTG;
        private CustomControls.VorsorgeFarbe vfKTG;
        private Infragistics.Win.Misc.UltraLabel label38;
        private Infragistics.Win.Misc.UltraLabel label22;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteVersicherungssumme_KTG;
        private Infragistics.Win.Misc.UltraGroupBox grpUnfall;
        private Infragistics.Win.Misc.UltraPanel pnlsub_Unfall;
        private Common_UI.Components.Input.CurrencyInput neAbsicherungslueckeNachUmsetzung_Unfall;
        private Common_UI.Components.Input.CurrencyInput neUmgesetzteVersicherungssumme_Unfall;
        private CustomControls.VorsorgeFarbe vfUnfall;
        private Infragistics.Win.Misc.UltraLabel label39;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteVersicherungssumme_Unfall;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraGroupBox grpSKV;
        private CustomControls.VorsorgeFarbe vfSKV;
        private Infragistics.Win.Misc.UltraPanel pnlsub_SKV;
        private Common_UI.Components.Input.CurrencyInput neAbsicherungslueckeNachUmsetzung_SKV;
        private Common_UI.Components.Input.CurrencyInput neUmgesetzteVersicherungssumme_SKV;
        private Common_UI.Components.Input.CurrencyInput neGewuenschteVersicherungssumme_SKV;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label17;
        private Infragistics.Win.Misc.UltraLabel label16;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label20;
        private Infragistics.Win.Misc.UltraLabel label30;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherunggesamt_SKV;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherunggesamt_Unfall;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherunggesamt_BUS;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherunggesamt_GFV;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherunggesamt_EU;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherunggesamt_PFI;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherunggesamt_KTG;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherunggesamt_RLS;
        private Infragistics.Win.Misc.UltraLabel label45;
        private Infragistics.Win.Misc.UltraLabel label44;
        private Infragistics.Win.Misc.UltraLabel label32;
        private Infragistics.Win.Misc.UltraLabel label31;
        private Infragistics.Win.Misc.UltraLabel label28;
        private Infragistics.Win.Misc.UltraLabel label27;
        private Infragistics.Win.Misc.UltraLabel label26;
        private Infragistics.Win.Misc.UltraLabel label25;
        private Infragistics.Win.Misc.UltraLabel label24;
        private Infragistics.Win.Misc.UltraLabel label23;
        private Infragistics.Win.Misc.UltraLabel label21;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label48;
        private Infragistics.Win.Misc.UltraLabel label36;
        private Infragistics.Win.Misc.UltraLabel label35;
        private Infragistics.Win.Misc.UltraLabel label49;
        private Infragistics.Win.Misc.UltraButton btnLegende;
        private Infragistics.Win.Misc.UltraLabel label50;
        private Infragistics.Win.Misc.UltraLabel label51;
    }
}
