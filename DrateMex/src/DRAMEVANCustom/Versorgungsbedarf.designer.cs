namespace DrateMex.DRAMEVANCustom
{
    partial class Versorgungsbedarf
    {
        private Common_UI.ButtonControls.InfoButton InfoVersorgungsbedarfAufschubdauer;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraLabel label8;

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance179 = new Infragistics.Win.Appearance();
            this.InfoVersorgungsbedarfAufschubdauer = new Common_UI.ButtonControls.InfoButton();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoeinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neInflation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfRentenbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfInEuro)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfinProzent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDeckungderVersorgungsluecke)).BeginInit();
            this.grpDeckungderVersorgungsluecke.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neKapitalbedarf)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNoetigeSparrate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neDynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpErmittlungRentenbedarf)).BeginInit();
            this.grpErmittlungRentenbedarf.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbJahreszahl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoversorgung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttoversorgung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVersorgung)).BeginInit();
            this.grpBestehendeVersorgung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnPartner)).BeginInit();
            this.SuspendLayout();
            // 
            // neNettoeinkommen
            // 
            this.neNettoeinkommen.Location = new System.Drawing.Point(290, 82);
            // 
            // neInflation
            // 
            this.neInflation.Location = new System.Drawing.Point(290, 171);
            // 
            // neRentenbedarfRentenbeginn
            // 
            this.neRentenbedarfRentenbeginn.Location = new System.Drawing.Point(290, 201);
            // 
            // neRentenbedarfInEuro
            // 
            this.neRentenbedarfInEuro.Location = new System.Drawing.Point(290, 141);
            // 
            // neRentenbedarfinProzent
            // 
            this.neRentenbedarfinProzent.Location = new System.Drawing.Point(290, 111);
            // 
            // btnInfoNoetigesKapital
            // 
            this.btnInfoNoetigesKapital.Location = new System.Drawing.Point(164, 24);
            // 
            // btnGrenzsteuersatzImAlter
            // 
            this.btnGrenzsteuersatzImAlter.Location = new System.Drawing.Point(186, 24);
            // 
            // grpDeckungderVersorgungsluecke
            // 
            this.grpDeckungderVersorgungsluecke.Location = new System.Drawing.Point(416, 164);
            this.grpDeckungderVersorgungsluecke.Size = new System.Drawing.Size(389, 88);
            this.grpDeckungderVersorgungsluecke.Text = "Versorgungslücke";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(5, 172);
            // 
            // lblRentenbeginn
            // 
            this.lblRentenbeginn.Size = new System.Drawing.Size(235, 23);
            // 
            // chartVersorgungsluecke
            // 
            this.chartVersorgungsluecke.Aspect.ElevationFloat = 345D;
            this.chartVersorgungsluecke.Aspect.RotationFloat = 345D;
            this.chartVersorgungsluecke.Axes.Bottom.Automatic = true;
            this.chartVersorgungsluecke.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Bottom.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Bottom.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Bottom.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Depth.Automatic = true;
            this.chartVersorgungsluecke.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Depth.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Depth.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Depth.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.DepthTop.Automatic = true;
            this.chartVersorgungsluecke.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.DepthTop.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.DepthTop.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.DepthTop.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Left.AutomaticMaximum = false;
            this.chartVersorgungsluecke.Axes.Left.AutomaticMinimum = false;
            this.chartVersorgungsluecke.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Left.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Left.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Left.Maximum = 1737D;
            this.chartVersorgungsluecke.Axes.Left.Minimum = 572D;
            this.chartVersorgungsluecke.Axes.Left.MinimumOffset = 64;
            this.chartVersorgungsluecke.Axes.Left.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Right.Automatic = true;
            this.chartVersorgungsluecke.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Right.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Right.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Right.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Top.Automatic = true;
            this.chartVersorgungsluecke.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.chartVersorgungsluecke.Axes.Top.Grid.ZPosition = 0D;
            this.chartVersorgungsluecke.Axes.Top.Labels.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Axes.Top.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Footer.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Header.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Header.Lines = new string[] {
        "TeeChart"};
            this.chartVersorgungsluecke.Legend.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Legend.Shadow.Visible = true;
            this.chartVersorgungsluecke.Legend.Title.Font.Bold = true;
            this.chartVersorgungsluecke.Legend.Title.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Legend.Title.Pen.Visible = false;
            this.chartVersorgungsluecke.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.chartVersorgungsluecke.Size = new System.Drawing.Size(787, 264);
            this.chartVersorgungsluecke.SubFooter.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.SubHeader.Font.Name = "Microsoft Sans Serif";
            this.chartVersorgungsluecke.Walls.Back.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Bottom.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Left.AutoHide = false;
            this.chartVersorgungsluecke.Walls.Right.AutoHide = false;
            // 
            // neKapitalbedarf
            // 
            this.neKapitalbedarf.Location = new System.Drawing.Point(213, 24);
            // 
            // neNoetigeSparrate
            // 
            this.neNoetigeSparrate.Visible = false;
            //
            // lblnoetigeSparrate
            //
            this.lblnoetigeSparrate.Visible = false;
            // 
            // lblKapitalbedarf
            // 
            this.lblKapitalbedarf.Location = new System.Drawing.Point(7, 24);
            // 
            // rbfondsgebunden
            // 
            this.rbfondsgebunden.Visible = false;
            // 
            // rbklassisch
            // 
            this.rbklassisch.Visible = false;
            // 
            // label9
            // 
            this.label9.Visible = false;
            // 
            // neDynamik
            // 
            this.neDynamik.Visible = false;
            // 
            // lblDynamik
            // 
            this.lblDynamik.Visible = false;
            // 
            // grpErmittlungRentenbedarf
            // 
            this.grpErmittlungRentenbedarf.Controls.Add(this.InfoVersorgungsbedarfAufschubdauer);
            this.grpErmittlungRentenbedarf.Size = new System.Drawing.Size(394, 239);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.label1, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.label4, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.label5, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.neNettoeinkommen, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.neRentenbedarfinProzent, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.neRentenbedarfInEuro, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.neRentenbedarfRentenbeginn, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.neInflation, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.btnDetailInfoInflation, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.infoRentenbedarf, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.InfoVersorgungsbedarfAufschubdauer, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.lblRentenbeginn, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.cbRentenbeginn, 0);
            this.grpErmittlungRentenbedarf.Controls.SetChildIndex(this.btnLebenserwartung, 0);
            //
            // cbRentenbeginn
            //
            this.cbRentenbeginn.Location = new System.Drawing.Point(290, 25);
            //
            // btnLebenserwartung
            //
            this.btnLebenserwartung.Location = new System.Drawing.Point(265, 25);
            // 
            // versorgungsAuswertungTabelle1
            // 
            this.versorgungsAuswertungTabelle1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.versorgungsAuswertungTabelle1.Size = new System.Drawing.Size(787, 264);
            // 
            // btnDetailInfoInflation
            // 
            this.btnDetailInfoInflation.Location = new System.Drawing.Point(265, 170);
            // 
            // infoRentenbedarf
            // 
            this.infoRentenbedarf.Location = new System.Drawing.Point(265, 111);
            // 
            // calcButtonBestehendeVersorgung
            // 
            this.calcButtonBestehendeVersorgung.Location = new System.Drawing.Point(213, 25);
            this.calcButtonBestehendeVersorgung.Size = new System.Drawing.Size(100, 25);
            this.calcButtonBestehendeVersorgung.Tag = "calcButtonBig";
            this.calcButtonBestehendeVersorgung.Text = "Erfassung";
            // 
            // cbJahreszahl
            // 
            this.cbJahreszahl.Location = new System.Drawing.Point(319, 56);
            this.cbJahreszahl.Size = new System.Drawing.Size(64, 21);
            // 
            // naNettoversorgung
            // 
            this.naNettoversorgung.Location = new System.Drawing.Point(213, 85);
            // 
            // naBruttoversorgung
            // 
            this.naBruttoversorgung.Location = new System.Drawing.Point(213, 56);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(7, 85);
            this.label7.Size = new System.Drawing.Size(160, 22);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(7, 56);
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Location = new System.Drawing.Point(16, 258);
            this.ultraTabControl1.Size = new System.Drawing.Size(791, 290);
            this.ultraTabControl1.TabPageMargins.ForceSerialization = true;
            //
            // grpBestehendeversorgung
            //
            this.grpBestehendeVersorgung.Controls.Add(this.label8);
            this.grpBestehendeVersorgung.Controls.Add(this.label10);
            this.grpBestehendeVersorgung.Size = new System.Drawing.Size(389, 145);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(this.label10, 0);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(this.label8, 0);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(btnDetailNettoversorgung, 0);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(this.calcButtonBestehendeVersorgung, 0);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(this.label6, 0);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(this.label7, 0);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(this.naBruttoversorgung, 0);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(this.naNettoversorgung, 0);
            this.grpBestehendeVersorgung.Controls.SetChildIndex(this.cbJahreszahl, 0);
            // 
            // btnDetailNettoversorgung
            //
            this.btnDetailNettoversorgung.Location = new System.Drawing.Point(213, 115);
            this.btnDetailNettoversorgung.Size = new System.Drawing.Size(100, 25);
            this.btnDetailNettoversorgung.Tag = "detailButtonBig";
            this.btnDetailNettoversorgung.Text = "Details";
            // 
            // lblGrundfreibetragRentenbeginn
            // 
            this.lblGrundfreibetragRentenbeginn.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.lblGrundfreibetragRentenbeginn.Location = new System.Drawing.Point(0, 242);
            this.lblGrundfreibetragRentenbeginn.Size = new System.Drawing.Size(787, 22);
            // 
            // cbRentenbeginnPartner
            // 
            this.cbRentenbeginnPartner.Location = new System.Drawing.Point(284, 2);
            //
            // InfoVersorgungsbedarfAufschubdauer
            //
            appearance179.BackColor = System.Drawing.Color.Red;
            appearance179.ForeColor = System.Drawing.Color.Red;
            this.InfoVersorgungsbedarfAufschubdauer.Appearance = appearance179;
            this.InfoVersorgungsbedarfAufschubdauer.BackColorInternal = System.Drawing.Color.Red;
            this.InfoVersorgungsbedarfAufschubdauer.ForeColor = System.Drawing.Color.Red;
            this.InfoVersorgungsbedarfAufschubdauer.Location = new System.Drawing.Point(243, 25);
            this.InfoVersorgungsbedarfAufschubdauer.Name = "InfoVersorgungsbedarfAufschubdauer";
            this.InfoVersorgungsbedarfAufschubdauer.Size = new System.Drawing.Size(22, 22);
            this.InfoVersorgungsbedarfAufschubdauer.TabIndex = 304;
            this.InfoVersorgungsbedarfAufschubdauer.TabStop = false;
            this.InfoVersorgungsbedarfAufschubdauer.Tag = "infoButton";
            this.InfoVersorgungsbedarfAufschubdauer.Click += new System.EventHandler(this.InfoVersorgungsbedarfAufschubdauer_Click);
            //
            // label10
            //
            this.label10.Location = new System.Drawing.Point(7, 25);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(201, 25);
            this.label10.TabIndex = 287;
            this.label10.Text = "Erfassung bestehende Versorgung";
            //
            // label8
            //
            this.label8.Location = new System.Drawing.Point(6, 115);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(218, 25);
            this.label8.TabIndex = 286;
            this.label8.Text = "Details zur Nettoversorgung ";
            //
            // Versorgungsbedarf (extern)
            //
            this.Name = "Versorgungsbedarf";
            ((System.ComponentModel.ISupportInitialize)(this.neNettoeinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neInflation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfRentenbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfInEuro)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfinProzent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpDeckungderVersorgungsluecke)).EndInit();
            this.grpDeckungderVersorgungsluecke.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neKapitalbedarf)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNoetigeSparrate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neDynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpErmittlungRentenbedarf)).EndInit();
            this.grpErmittlungRentenbedarf.ResumeLayout(false);
            this.grpErmittlungRentenbedarf.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbJahreszahl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoversorgung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttoversorgung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBestehendeVersorgung)).EndInit();
            this.grpBestehendeVersorgung.ResumeLayout(false);
            this.grpBestehendeVersorgung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginnPartner)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
