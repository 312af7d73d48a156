using Common_UI.ApplicationImplementation.Base;

namespace Tool_UI.BAVGR2.ApplicationControls
{
    partial class Empfehlung
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab utabVI = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabVI2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabVI3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabVI_AG = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabGehaltVI = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabAGVI = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabPA = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabPA2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabPA3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabPA_AG = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabGehaltPA = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab uTabAGPA = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.utabVI = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEmpfehlungVI = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung();
            this.ultraTabPageControl5 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEntgeldtumwandlungVI2 = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung2();
            this.ultraTabPageControl7 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEntgeldtumwandlungVI3 = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung3();
            this.ultraTabPageControl9 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucAGFinanziert = new Tool_UI.BAVGR2.CustomControls.UCAGFinanziert();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucGehatlsabrechnungVI = new Tool_UI.BAVGR2.CustomControls.UCGehaltsabrechnung();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEmpfehlungArbeitgeberVI = new Tool_UI.BAVGR2.CustomControls.UCEmpfehlungArbeitgeber();
            this.uTabPA = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEmpfehlungPA = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung();
            this.ultraTabPageControl6 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEntgeldtumwandlungPA2 = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung2();
            this.ultraTabPageControl8 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEntgeldtumwandlungPA3 = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung3();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucGehatlsabrechnungPA = new Tool_UI.BAVGR2.CustomControls.UCGehaltsabrechnung();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucEmpfehlungArbeitgeberPA = new Tool_UI.BAVGR2.CustomControls.UCEmpfehlungArbeitgeber();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabPageControl10 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucAGFinanziertPA = new Tool_UI.BAVGR2.CustomControls.UCAGFinanziert();
            this.utabVI.SuspendLayout();
            this.ultraTabPageControl5.SuspendLayout();
            this.ultraTabPageControl7.SuspendLayout();
            this.ultraTabPageControl9.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.uTabPA.SuspendLayout();
            this.ultraTabPageControl6.SuspendLayout();
            this.ultraTabPageControl8.SuspendLayout();
            this.ultraTabPageControl4.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.ultraTabPageControl10.SuspendLayout();
            this.SuspendLayout();
            // 
            // utabVI
            // 
            this.utabVI.Controls.Add(this.ucEmpfehlungVI);
            this.utabVI.Location = new System.Drawing.Point(-10000, -10000);
            this.utabVI.Name = "utabVI";
            this.utabVI.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEmpfehlungVI
            // 
            this.ucEmpfehlungVI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEmpfehlungVI.Location = new System.Drawing.Point(0, 0);
            this.ucEmpfehlungVI.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucEmpfehlungVI.Name = "ucEmpfehlungVI";
            this.ucEmpfehlungVI.Size = new System.Drawing.Size(795, 541);
            this.ucEmpfehlungVI.Style = null;
            this.ucEmpfehlungVI.TabIndex = 0;
            this.ucEmpfehlungVI.Tag = "transparent";
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.ucEntgeldtumwandlungVI2);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEntgeldtumwandlungVI2
            // 
            this.ucEntgeldtumwandlungVI2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEntgeldtumwandlungVI2.Location = new System.Drawing.Point(0, 0);
            this.ucEntgeldtumwandlungVI2.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucEntgeldtumwandlungVI2.Name = "ucEntgeldtumwandlungVI2";
            this.ucEntgeldtumwandlungVI2.Size = new System.Drawing.Size(795, 541);
            this.ucEntgeldtumwandlungVI2.Style = null;
            this.ucEntgeldtumwandlungVI2.TabIndex = 0;
            this.ucEntgeldtumwandlungVI2.Tag = "transparent";
            // 
            // ultraTabPageControl7
            // 
            this.ultraTabPageControl7.Controls.Add(this.ucEntgeldtumwandlungVI3);
            this.ultraTabPageControl7.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl7.Name = "ultraTabPageControl7";
            this.ultraTabPageControl7.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEntgeldtumwandlungVI3
            // 
            this.ucEntgeldtumwandlungVI3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEntgeldtumwandlungVI3.Location = new System.Drawing.Point(0, 0);
            this.ucEntgeldtumwandlungVI3.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucEntgeldtumwandlungVI3.Name = "ucEntgeldtumwandlungVI3";
            this.ucEntgeldtumwandlungVI3.Size = new System.Drawing.Size(795, 541);
            this.ucEntgeldtumwandlungVI3.Style = null;
            this.ucEntgeldtumwandlungVI3.TabIndex = 0;
            this.ucEntgeldtumwandlungVI3.Tag = "transparent";
            // 
            // ultraTabPageControl9
            // 
            this.ultraTabPageControl9.Controls.Add(this.ucAGFinanziert);
            this.ultraTabPageControl9.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl9.Name = "ultraTabPageControl9";
            this.ultraTabPageControl9.Size = new System.Drawing.Size(795, 541);
            // 
            // ucAGFinanziert
            // 
            this.ucAGFinanziert.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucAGFinanziert.Location = new System.Drawing.Point(0, 0);
            this.ucAGFinanziert.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucAGFinanziert.Name = "ucAGFinanziert";
            this.ucAGFinanziert.Size = new System.Drawing.Size(795, 541);
            this.ucAGFinanziert.Style = null;
            this.ucAGFinanziert.TabIndex = 1;
            this.ucAGFinanziert.Tag = "transparent";
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.ucGehatlsabrechnungVI);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(795, 541);
            // 
            // ucGehatlsabrechnungVI
            // 
            this.ucGehatlsabrechnungVI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucGehatlsabrechnungVI.Location = new System.Drawing.Point(0, 0);
            this.ucGehatlsabrechnungVI.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucGehatlsabrechnungVI.Name = "ucGehatlsabrechnungVI";
            this.ucGehatlsabrechnungVI.Size = new System.Drawing.Size(795, 541);
            this.ucGehatlsabrechnungVI.Style = null;
            this.ucGehatlsabrechnungVI.TabIndex = 0;
            this.ucGehatlsabrechnungVI.Tag = "transparent";
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.ucEmpfehlungArbeitgeberVI);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEmpfehlungArbeitgeberVI
            // 
            this.ucEmpfehlungArbeitgeberVI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEmpfehlungArbeitgeberVI.Location = new System.Drawing.Point(0, 0);
            this.ucEmpfehlungArbeitgeberVI.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucEmpfehlungArbeitgeberVI.Name = "ucEmpfehlungArbeitgeberVI";
            this.ucEmpfehlungArbeitgeberVI.Size = new System.Drawing.Size(795, 541);
            this.ucEmpfehlungArbeitgeberVI.Style = null;
            this.ucEmpfehlungArbeitgeberVI.TabIndex = 0;
            this.ucEmpfehlungArbeitgeberVI.Tag = "transparent";
            // 
            // uTabPA
            // 
            this.uTabPA.Controls.Add(this.ucEmpfehlungPA);
            this.uTabPA.Location = new System.Drawing.Point(-10000, -10000);
            this.uTabPA.Name = "uTabPA";
            this.uTabPA.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEmpfehlungPA
            // 
            this.ucEmpfehlungPA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEmpfehlungPA.Location = new System.Drawing.Point(0, 0);
            this.ucEmpfehlungPA.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucEmpfehlungPA.Name = "ucEmpfehlungPA";
            this.ucEmpfehlungPA.Size = new System.Drawing.Size(795, 541);
            this.ucEmpfehlungPA.Style = null;
            this.ucEmpfehlungPA.TabIndex = 1;
            this.ucEmpfehlungPA.Tag = "transparent";
            // 
            // ultraTabPageControl6
            // 
            this.ultraTabPageControl6.Controls.Add(this.ucEntgeldtumwandlungPA2);
            this.ultraTabPageControl6.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl6.Name = "ultraTabPageControl6";
            this.ultraTabPageControl6.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEntgeldtumwandlungPA2
            // 
            this.ucEntgeldtumwandlungPA2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEntgeldtumwandlungPA2.Location = new System.Drawing.Point(0, 0);
            this.ucEntgeldtumwandlungPA2.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucEntgeldtumwandlungPA2.Name = "ucEntgeldtumwandlungPA2";
            this.ucEntgeldtumwandlungPA2.Size = new System.Drawing.Size(795, 541);
            this.ucEntgeldtumwandlungPA2.Style = null;
            this.ucEntgeldtumwandlungPA2.TabIndex = 0;
            this.ucEntgeldtumwandlungPA2.Tag = "transparent";
            // 
            // ultraTabPageControl8
            // 
            this.ultraTabPageControl8.Controls.Add(this.ucEntgeldtumwandlungPA3);
            this.ultraTabPageControl8.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl8.Name = "ultraTabPageControl8";
            this.ultraTabPageControl8.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEntgeldtumwandlungPA3
            // 
            this.ucEntgeldtumwandlungPA3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEntgeldtumwandlungPA3.Location = new System.Drawing.Point(0, 0);
            this.ucEntgeldtumwandlungPA3.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucEntgeldtumwandlungPA3.Name = "ucEntgeldtumwandlungPA3";
            this.ucEntgeldtumwandlungPA3.Size = new System.Drawing.Size(795, 541);
            this.ucEntgeldtumwandlungPA3.Style = null;
            this.ucEntgeldtumwandlungPA3.TabIndex = 0;
            this.ucEntgeldtumwandlungPA3.Tag = "transparent";
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.ucGehatlsabrechnungPA);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(795, 541);
            // 
            // ucGehatlsabrechnungPA
            // 
            this.ucGehatlsabrechnungPA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucGehatlsabrechnungPA.Location = new System.Drawing.Point(0, 0);
            this.ucGehatlsabrechnungPA.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucGehatlsabrechnungPA.Name = "ucGehatlsabrechnungPA";
            this.ucGehatlsabrechnungPA.Size = new System.Drawing.Size(795, 541);
            this.ucGehatlsabrechnungPA.Style = null;
            this.ucGehatlsabrechnungPA.TabIndex = 0;
            this.ucGehatlsabrechnungPA.Tag = "transparent";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.ucEmpfehlungArbeitgeberPA);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(795, 541);
            // 
            // ucEmpfehlungArbeitgeberPA
            // 
            this.ucEmpfehlungArbeitgeberPA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucEmpfehlungArbeitgeberPA.Location = new System.Drawing.Point(0, 0);
            this.ucEmpfehlungArbeitgeberPA.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucEmpfehlungArbeitgeberPA.Name = "ucEmpfehlungArbeitgeberPA";
            this.ucEmpfehlungArbeitgeberPA.Size = new System.Drawing.Size(795, 541);
            this.ucEmpfehlungArbeitgeberPA.Style = null;
            this.ucEmpfehlungArbeitgeberPA.TabIndex = 0;
            this.ucEmpfehlungArbeitgeberPA.Tag = "transparent";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.utabVI);
            this.ultraTabControl1.Controls.Add(this.uTabPA);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl5);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl6);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl7);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl8);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl9);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl10);
            this.ultraTabControl1.Location = new System.Drawing.Point(6, 4);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(799, 567);
            this.ultraTabControl1.TabIndex = 1;
            utabVI.Key = "utabVI";
            utabVI.TabPage = this.utabVI;
            utabVI.Text = "Interessent";
            uTabVI2.Key = "uTabVI2";
            uTabVI2.TabPage = this.ultraTabPageControl5;
            uTabVI2.Text = "Interessent";
            uTabVI3.Key = "uTabVI3";
            uTabVI3.TabPage = this.ultraTabPageControl7;
            uTabVI3.Text = "Interessent";
            uTabVI_AG.Key = "uTabVI_AG";
            uTabVI_AG.TabPage = this.ultraTabPageControl9;
            uTabVI_AG.Text = "Interessent";
            uTabGehaltVI.Key = "uTabGehaltVI";
            uTabGehaltVI.TabPage = this.ultraTabPageControl3;
            uTabGehaltVI.Text = "Gehaltsabrechnung - Interessent";
            uTabAGVI.Key = "uTabAGVI";
            uTabAGVI.TabPage = this.ultraTabPageControl1;
            uTabAGVI.Text = "Arbeitgebersicht - Interessent";
            uTabPA.Key = "uTabPA";
            uTabPA.TabPage = this.uTabPA;
            uTabPA.Text = "Partner";
            uTabPA2.Key = "uTabPA2";
            uTabPA2.TabPage = this.ultraTabPageControl6;
            uTabPA2.Text = "Partner";
            uTabPA3.Key = "uTabPA3";
            uTabPA3.TabPage = this.ultraTabPageControl8;
            uTabPA3.Text = "Partner";
            uTabPA_AG.Key = "uTabPA_AG";
            uTabPA_AG.TabPage = this.ultraTabPageControl10;
            uTabPA_AG.Text = "Partner";
            uTabGehaltPA.Key = "uTabGehaltPA";
            uTabGehaltPA.TabPage = this.ultraTabPageControl4;
            uTabGehaltPA.Text = "Gehaltsabrechnung - Partner";
            uTabAGPA.Key = "uTabAGPA";
            uTabAGPA.TabPage = this.ultraTabPageControl2;
            uTabAGPA.Text = "Arbeitgebersicht - Partner";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            utabVI,
            uTabVI2,
            uTabVI3,
            uTabVI_AG,
            uTabGehaltVI,
            uTabAGVI,
            uTabPA,
            uTabPA2,
            uTabPA3,
            uTabPA_AG,
            uTabGehaltPA,
            uTabAGPA});
            this.ultraTabControl1.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.ultraTabControl1_SelectedTabChanged);
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(795, 541);
            // 
            // ultraTabPageControl10
            // 
            this.ultraTabPageControl10.Controls.Add(this.ucAGFinanziertPA);
            this.ultraTabPageControl10.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl10.Name = "ultraTabPageControl10";
            this.ultraTabPageControl10.Size = new System.Drawing.Size(795, 541);
            // 
            // ucAGFinanziertPA
            // 
            this.ucAGFinanziertPA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucAGFinanziertPA.Location = new System.Drawing.Point(0, 0);
            this.ucAGFinanziertPA.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.ucAGFinanziertPA.Name = "ucAGFinanziertPA";
            this.ucAGFinanziertPA.Size = new System.Drawing.Size(795, 541);
            this.ucAGFinanziertPA.Style = null;
            this.ucAGFinanziertPA.TabIndex = 2;
            this.ucAGFinanziertPA.Tag = "transparent";
            // 
            // Empfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "Empfehlung";
            this.Size = new System.Drawing.Size(808, 574);
            this.utabVI.ResumeLayout(false);
            this.ultraTabPageControl5.ResumeLayout(false);
            this.ultraTabPageControl7.ResumeLayout(false);
            this.ultraTabPageControl9.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.uTabPA.ResumeLayout(false);
            this.ultraTabPageControl6.ResumeLayout(false);
            this.ultraTabPageControl8.ResumeLayout(false);
            this.ultraTabPageControl4.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ultraTabPageControl10.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        private Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung ucEmpfehlungVI;
        private Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung ucEmpfehlungPA;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabVI;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl uTabPA;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Tool_UI.BAVGR2.CustomControls.UCEmpfehlungArbeitgeber ucEmpfehlungArbeitgeberVI;
        private Tool_UI.BAVGR2.CustomControls.UCEmpfehlungArbeitgeber ucEmpfehlungArbeitgeberPA;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        private Tool_UI.BAVGR2.CustomControls.UCGehaltsabrechnung ucGehatlsabrechnungVI;
        private Tool_UI.BAVGR2.CustomControls.UCGehaltsabrechnung ucGehatlsabrechnungPA;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl5;
        private CustomControls.UCEntgeldtumwandlung2 ucEntgeldtumwandlungVI2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl6;
        private CustomControls.UCEntgeldtumwandlung2 ucEntgeldtumwandlungPA2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl7;
        private CustomControls.UCEntgeldtumwandlung3 ucEntgeldtumwandlungVI3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl8;
        private CustomControls.UCEntgeldtumwandlung3 ucEntgeldtumwandlungPA3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl9;
        private CustomControls.UCAGFinanziert ucAGFinanziert;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl10;
        private CustomControls.UCAGFinanziert ucAGFinanziertPA;
    }
}
