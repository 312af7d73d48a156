namespace Common_UI.Einstellungen.Renditen
{
    public partial class RenditenVersorgungswegeBAV : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponentPart3()
        {
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter5 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter6 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter7 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter8 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter9 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance94 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance95 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter10 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance96 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter11 = new Common_UI.Components.Input.PercentageDataFilter();
            this.lblAbschlussUKP2.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussUKP2.TabIndex = 67;
            this.lblAbschlussUKP2.Text = "der Beitragssumme";
            this.lblVerteilungUKP2.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungUKP2.Name = "lblVerteilungUKP2";
            this.lblVerteilungUKP2.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungUKP2.TabIndex = 73;
            this.lblVerteilungUKP2.Text = "Jahre";
            // 
            // pnlUKProduktVariante3.ClientArea
            // 
            this.pnlUKProduktVariante3.ClientArea.Controls.Add(this.lblUKProduktVariante3);
            this.pnlUKProduktVariante3.ClientArea.Controls.Add(this.neRenditeUKProduktvariante3);
            this.pnlUKProduktVariante3.ClientArea.Controls.Add(this.neVerwaltungskostenUKProduktvariante3);
            this.pnlUKProduktVariante3.ClientArea.Controls.Add(this.neAbschlusskostenUKProduktvariante3);
            this.pnlUKProduktVariante3.ClientArea.Controls.Add(this.neVerteilungUKProduktvariante3);
            this.pnlUKProduktVariante3.ClientArea.Controls.Add(this.label12);
            this.pnlUKProduktVariante3.ClientArea.Controls.Add(this.label13);
            this.pnlUKProduktVariante3.ClientArea.Controls.Add(this.label14);
            this.pnlUKProduktVariante3.Location = new System.Drawing.Point(0, 56);
            this.pnlUKProduktVariante3.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlUKProduktVariante3.Name = "pnlUKProduktVariante3";
            this.pnlUKProduktVariante3.Size = new System.Drawing.Size(886, 22);
            this.pnlUKProduktVariante3.TabIndex = 2;
            // 
            // lblUKProduktVariante3
            // 
            this.lblUKProduktVariante3.Location = new System.Drawing.Point(95, 0);
            this.lblUKProduktVariante3.Name = "lblUKProduktVariante3";
            this.lblUKProduktVariante3.Size = new System.Drawing.Size(104, 22);
            this.lblUKProduktVariante3.TabIndex = 33;
            this.lblUKProduktVariante3.Text = "Variante3";
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(414, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(76, 22);
            this.label12.TabIndex = 61;
            this.label12.Text = "vom Beitrag";
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(605, 0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(120, 22);
            this.label13.TabIndex = 67;
            this.label13.Text = "der Beitragssumme";
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(819, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(40, 22);
            this.label14.TabIndex = 73;
            this.label14.Text = "Jahre";
            // 
            // pnlUKProduktVariante4.ClientArea
            // 
            this.pnlUKProduktVariante4.ClientArea.Controls.Add(this.lblUKProduktVariante4);
            this.pnlUKProduktVariante4.ClientArea.Controls.Add(this.neRenditeUKProduktvariante4);
            this.pnlUKProduktVariante4.ClientArea.Controls.Add(this.neVerwaltungskostenUKProduktvariante4);
            this.pnlUKProduktVariante4.ClientArea.Controls.Add(this.neAbschlusskostenUKProduktvariante4);
            this.pnlUKProduktVariante4.ClientArea.Controls.Add(this.neVerteilungUKProduktvariante4);
            this.pnlUKProduktVariante4.ClientArea.Controls.Add(this.label25);
            this.pnlUKProduktVariante4.ClientArea.Controls.Add(this.label26);
            this.pnlUKProduktVariante4.ClientArea.Controls.Add(this.label27);
            this.pnlUKProduktVariante4.Location = new System.Drawing.Point(0, 82);
            this.pnlUKProduktVariante4.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlUKProduktVariante4.Name = "pnlUKProduktVariante4";
            this.pnlUKProduktVariante4.Size = new System.Drawing.Size(886, 22);
            this.pnlUKProduktVariante4.TabIndex = 80;
            // 
            // lblUKProduktVariante4
            // 
            this.lblUKProduktVariante4.Location = new System.Drawing.Point(95, 0);
            this.lblUKProduktVariante4.Name = "lblUKProduktVariante4";
            this.lblUKProduktVariante4.Size = new System.Drawing.Size(104, 22);
            this.lblUKProduktVariante4.TabIndex = 33;
            this.lblUKProduktVariante4.Text = "Variante4";
            // 
            // label25
            // 
            this.label25.Location = new System.Drawing.Point(414, 0);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(76, 22);
            this.label25.TabIndex = 61;
            this.label25.Text = "vom Beitrag";
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(605, 0);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(120, 22);
            this.label26.TabIndex = 67;
            this.label26.Text = "der Beitragssumme";
            // 
            // label27
            // 
            this.label27.Location = new System.Drawing.Point(819, 0);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(40, 22);
            this.label27.TabIndex = 73;
            this.label27.Text = "Jahre";
            // 
            // pnlUKProduktVariante5.ClientArea
            // 
            this.pnlUKProduktVariante5.ClientArea.Controls.Add(this.lblUKProduktVariante5);
            this.pnlUKProduktVariante5.ClientArea.Controls.Add(this.neRenditeUKProduktvariante5);
            this.pnlUKProduktVariante5.ClientArea.Controls.Add(this.neVerwaltungskostenUKProduktvariante5);
            this.pnlUKProduktVariante5.ClientArea.Controls.Add(this.neAbschlusskostenUKProduktvariante5);
            this.pnlUKProduktVariante5.ClientArea.Controls.Add(this.neVerteilungUKProduktvariante5);
            this.pnlUKProduktVariante5.ClientArea.Controls.Add(this.label29);
            this.pnlUKProduktVariante5.ClientArea.Controls.Add(this.label30);
            this.pnlUKProduktVariante5.ClientArea.Controls.Add(this.label31);
            this.pnlUKProduktVariante5.Location = new System.Drawing.Point(0, 108);
            this.pnlUKProduktVariante5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlUKProduktVariante5.Name = "pnlUKProduktVariante5";
            this.pnlUKProduktVariante5.Size = new System.Drawing.Size(886, 22);
            this.pnlUKProduktVariante5.TabIndex = 81;
            // 
            // lblUKProduktVariante5
            // 
            this.lblUKProduktVariante5.Location = new System.Drawing.Point(95, 0);
            this.lblUKProduktVariante5.Name = "lblUKProduktVariante5";
            this.lblUKProduktVariante5.Size = new System.Drawing.Size(104, 22);
            this.lblUKProduktVariante5.TabIndex = 33;
            this.lblUKProduktVariante5.Text = "Variante5";
            // 
            // label29
            // 
            this.label29.Location = new System.Drawing.Point(414, 0);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(76, 22);
            this.label29.TabIndex = 61;
            this.label29.Text = "vom Beitrag";
            // 
            // label30
            // 
            this.label30.Location = new System.Drawing.Point(605, 0);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(120, 22);
            this.label30.TabIndex = 67;
            this.label30.Text = "der Beitragssumme";
            // 
            // label31
            // 
            this.label31.Location = new System.Drawing.Point(819, 0);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(40, 22);
            this.label31.TabIndex = 73;
            this.label31.Text = "Jahre";
            // 
            // flpDZ.ClientArea
            // 
            this.flpDZ.ClientArea.Controls.Add(this.ultraPanel5);
            this.flpDZ.ClientArea.Controls.Add(this.flpDZProduktvarianten);
            this.flpDZ.Location = new System.Drawing.Point(0, 657);
            this.flpDZ.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpDZ.Name = "flpDZ";
            this.flpDZ.Size = new System.Drawing.Size(886, 159);
            this.flpDZ.TabIndex = 4;
            // 
            // ultraPanel5.ClientArea
            // 
            this.ultraPanel5.ClientArea.Controls.Add(this.btnInfoDZ);
            this.ultraPanel5.ClientArea.Controls.Add(this.lblDZ);
            this.ultraPanel5.Location = new System.Drawing.Point(0, 4);
            this.ultraPanel5.Name = "ultraPanel5";
            this.ultraPanel5.Size = new System.Drawing.Size(859, 22);
            this.ultraPanel5.TabIndex = 81;
            // 
            // lblDZ
            // 
            this.lblDZ.Location = new System.Drawing.Point(29, 0);
            this.lblDZ.Margin = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.lblDZ.Name = "lblDZ";
            this.lblDZ.Size = new System.Drawing.Size(409, 22);
            this.lblDZ.TabIndex = 17;
            this.lblDZ.Text = "Direktzusage";
            // 
            // flpDZProduktvarianten.ClientArea
            // 
            this.flpDZProduktvarianten.ClientArea.Controls.Add(this.pnlDZProduktVariante1);
            this.flpDZProduktvarianten.ClientArea.Controls.Add(this.pnlDZProduktVariante2);
            this.flpDZProduktvarianten.ClientArea.Controls.Add(this.pnlDZProduktVariante3);
            this.flpDZProduktvarianten.ClientArea.Controls.Add(this.pnlDZProduktVariante4);
            this.flpDZProduktvarianten.ClientArea.Controls.Add(this.pnlDZProduktVariante5);
            this.flpDZProduktvarianten.Location = new System.Drawing.Point(0, 30);
            this.flpDZProduktvarianten.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpDZProduktvarianten.Name = "flpDZProduktvarianten";
            this.flpDZProduktvarianten.Size = new System.Drawing.Size(886, 131);
            this.flpDZProduktvarianten.TabIndex = 79;
            // 
            // pnlDZProduktVariante1.ClientArea
            // 
            this.pnlDZProduktVariante1.ClientArea.Controls.Add(this.lblDZProduktVariante1);
            this.pnlDZProduktVariante1.ClientArea.Controls.Add(this.neRenditeDZProduktvariante1);
            this.pnlDZProduktVariante1.ClientArea.Controls.Add(this.neVerwaltungskostenDZProduktvariante1);
            this.pnlDZProduktVariante1.ClientArea.Controls.Add(this.neAbschlusskostenDZProduktvariante1);
            this.pnlDZProduktVariante1.ClientArea.Controls.Add(this.neVerteilungDZProduktvariante1);
            this.pnlDZProduktVariante1.ClientArea.Controls.Add(this.lblVerwaltungDZP1);
            this.pnlDZProduktVariante1.ClientArea.Controls.Add(this.lblAbschlussDZP1);
            this.pnlDZProduktVariante1.ClientArea.Controls.Add(this.lblVerteilungDZP1);
            this.pnlDZProduktVariante1.Location = new System.Drawing.Point(0, 4);
            this.pnlDZProduktVariante1.Margin = new System.Windows.Forms.Padding(0);
            this.pnlDZProduktVariante1.Name = "pnlDZProduktVariante1";
            this.pnlDZProduktVariante1.Size = new System.Drawing.Size(886, 22);
            this.pnlDZProduktVariante1.TabIndex = 0;
            // 
            // lblDZProduktVariante1
            // 
            this.lblDZProduktVariante1.Location = new System.Drawing.Point(95, 0);
            this.lblDZProduktVariante1.Name = "lblDZProduktVariante1";
            this.lblDZProduktVariante1.Size = new System.Drawing.Size(104, 22);
            this.lblDZProduktVariante1.TabIndex = 32;
            this.lblDZProduktVariante1.Text = "Variante1";
            // 
            // lblVerwaltungDZP1
            // 
            this.lblVerwaltungDZP1.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungDZP1.Name = "lblVerwaltungDZP1";
            this.lblVerwaltungDZP1.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungDZP1.TabIndex = 60;
            this.lblVerwaltungDZP1.Text = "vom Beitrag";
            // 
            // lblAbschlussDZP1
            // 
            this.lblAbschlussDZP1.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussDZP1.Name = "lblAbschlussDZP1";
            this.lblAbschlussDZP1.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussDZP1.TabIndex = 66;
            this.lblAbschlussDZP1.Text = "der Beitragssumme";
            // 
            // lblVerteilungDZP1
            // 
            this.lblVerteilungDZP1.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungDZP1.Name = "lblVerteilungDZP1";
            this.lblVerteilungDZP1.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungDZP1.TabIndex = 72;
            this.lblVerteilungDZP1.Text = "Jahre";
            // 
            // pnlDZProduktVariante2.ClientArea
            // 
            this.pnlDZProduktVariante2.ClientArea.Controls.Add(this.lblDZProduktVariante2);
            this.pnlDZProduktVariante2.ClientArea.Controls.Add(this.neRenditeDZProduktvariante2);
            this.pnlDZProduktVariante2.ClientArea.Controls.Add(this.neVerwaltungskostenDZProduktvariante2);
            this.pnlDZProduktVariante2.ClientArea.Controls.Add(this.neAbschlusskostenDZProduktvariante2);
            this.pnlDZProduktVariante2.ClientArea.Controls.Add(this.neVerteilungDZProduktvariante2);
            this.pnlDZProduktVariante2.ClientArea.Controls.Add(this.lblVerwaltungDZP2);
            this.pnlDZProduktVariante2.ClientArea.Controls.Add(this.lblAbschlussDZP2);
            this.pnlDZProduktVariante2.ClientArea.Controls.Add(this.lblVerteilungDZP2);
            this.pnlDZProduktVariante2.Location = new System.Drawing.Point(0, 30);
            this.pnlDZProduktVariante2.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlDZProduktVariante2.Name = "pnlDZProduktVariante2";
            this.pnlDZProduktVariante2.Size = new System.Drawing.Size(886, 22);
            this.pnlDZProduktVariante2.TabIndex = 1;
            // 
            // lblDZProduktVariante2
            // 
            this.lblDZProduktVariante2.Location = new System.Drawing.Point(95, 0);
            this.lblDZProduktVariante2.Name = "lblDZProduktVariante2";
            this.lblDZProduktVariante2.Size = new System.Drawing.Size(104, 22);
            this.lblDZProduktVariante2.TabIndex = 33;
            this.lblDZProduktVariante2.Text = "Variante2";
            // 
            // lblVerwaltungDZP2
            // 
            this.lblVerwaltungDZP2.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungDZP2.Name = "lblVerwaltungDZP2";
            this.lblVerwaltungDZP2.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungDZP2.TabIndex = 61;
            this.lblVerwaltungDZP2.Text = "vom Beitrag";
            // 
            // lblAbschlussDZP2
            // 
            this.lblAbschlussDZP2.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussDZP2.Name = "lblAbschlussDZP2";
            this.lblAbschlussDZP2.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussDZP2.TabIndex = 67;
            this.lblAbschlussDZP2.Text = "der Beitragssumme";
            // 
            // lblVerteilungDZP2
            // 
            this.lblVerteilungDZP2.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungDZP2.Name = "lblVerteilungDZP2";
            this.lblVerteilungDZP2.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungDZP2.TabIndex = 73;
            this.lblVerteilungDZP2.Text = "Jahre";
            // 
            // pnlDZProduktVariante3.ClientArea
            // 
            this.pnlDZProduktVariante3.ClientArea.Controls.Add(this.lblDZProduktVariante3);
            this.pnlDZProduktVariante3.ClientArea.Controls.Add(this.neRenditeDZProduktvariante3);
            this.pnlDZProduktVariante3.ClientArea.Controls.Add(this.neVerwaltungskostenDZProduktvariante3);
            this.pnlDZProduktVariante3.ClientArea.Controls.Add(this.neAbschlusskostenDZProduktvariante3);
            this.pnlDZProduktVariante3.ClientArea.Controls.Add(this.neVerteilungDZProduktvariante3);
            this.pnlDZProduktVariante3.ClientArea.Controls.Add(this.label16);
            this.pnlDZProduktVariante3.ClientArea.Controls.Add(this.label17);
            this.pnlDZProduktVariante3.ClientArea.Controls.Add(this.label18);
            this.pnlDZProduktVariante3.Location = new System.Drawing.Point(0, 56);
            this.pnlDZProduktVariante3.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlDZProduktVariante3.Name = "pnlDZProduktVariante3";
            this.pnlDZProduktVariante3.Size = new System.Drawing.Size(886, 22);
            this.pnlDZProduktVariante3.TabIndex = 2;
            // 
            // lblDZProduktVariante3
            // 
            this.lblDZProduktVariante3.Location = new System.Drawing.Point(95, 0);
            this.lblDZProduktVariante3.Name = "lblDZProduktVariante3";
            this.lblDZProduktVariante3.Size = new System.Drawing.Size(104, 22);
            this.lblDZProduktVariante3.TabIndex = 33;
            this.lblDZProduktVariante3.Text = "Variante3";
            // 
            // label16
            // 
            this.label16.Location = new System.Drawing.Point(414, 0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(76, 22);
            this.label16.TabIndex = 61;
            this.label16.Text = "vom Beitrag";
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(605, 0);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(120, 22);
            this.label17.TabIndex = 67;
            this.label17.Text = "der Beitragssumme";
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(819, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(40, 22);
            this.label18.TabIndex = 73;
            this.label18.Text = "Jahre";
            // 
            // pnlDZProduktVariante4.ClientArea
            // 
            this.pnlDZProduktVariante4.ClientArea.Controls.Add(this.lblDZProduktVariante4);
            this.pnlDZProduktVariante4.ClientArea.Controls.Add(this.neRenditeDZProduktvariante4);
            this.pnlDZProduktVariante4.ClientArea.Controls.Add(this.neVerwaltungskostenDZProduktvariante4);
            this.pnlDZProduktVariante4.ClientArea.Controls.Add(this.neAbschlusskostenDZProduktvariante4);
            this.pnlDZProduktVariante4.ClientArea.Controls.Add(this.neVerteilungDZProduktvariante4);
            this.pnlDZProduktVariante4.ClientArea.Controls.Add(this.label11);
            this.pnlDZProduktVariante4.ClientArea.Controls.Add(this.label15);
            this.pnlDZProduktVariante4.ClientArea.Controls.Add(this.label19);
            this.pnlDZProduktVariante4.Location = new System.Drawing.Point(0, 82);
            this.pnlDZProduktVariante4.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlDZProduktVariante4.Name = "pnlDZProduktVariante4";
            this.pnlDZProduktVariante4.Size = new System.Drawing.Size(886, 22);
            this.pnlDZProduktVariante4.TabIndex = 81;
            // 
            // lblDZProduktVariante4
            // 
            this.lblDZProduktVariante4.Location = new System.Drawing.Point(95, 0);
            this.lblDZProduktVariante4.Name = "lblDZProduktVariante4";
            this.lblDZProduktVariante4.Size = new System.Drawing.Size(104, 22);
            this.lblDZProduktVariante4.TabIndex = 33;
            this.lblDZProduktVariante4.Text = "Variante4";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(414, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(76, 22);
            this.label11.TabIndex = 61;
            this.label11.Text = "vom Beitrag";
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(605, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(120, 22);
            this.label15.TabIndex = 67;
            this.label15.Text = "der Beitragssumme";
            // 
            // label19
            // 
            this.label19.Location = new System.Drawing.Point(819, 0);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(40, 22);
            this.label19.TabIndex = 73;
            this.label19.Text = "Jahre";
            // 
            // pnlDZProduktVariante5.ClientArea
            // 
            this.pnlDZProduktVariante5.ClientArea.Controls.Add(this.lblDZProduktVariante5);
            this.pnlDZProduktVariante5.ClientArea.Controls.Add(this.neRenditeDZProduktvariante5);
            this.pnlDZProduktVariante5.ClientArea.Controls.Add(this.neVerwaltungskostenDZProduktvariante5);
            this.pnlDZProduktVariante5.ClientArea.Controls.Add(this.neAbschlusskostenDZProduktvariante5);
            this.pnlDZProduktVariante5.ClientArea.Controls.Add(this.neVerteilungDZProduktvariante5);
            this.pnlDZProduktVariante5.ClientArea.Controls.Add(this.label21);
            this.pnlDZProduktVariante5.ClientArea.Controls.Add(this.label22);
            this.pnlDZProduktVariante5.ClientArea.Controls.Add(this.label23);
            this.pnlDZProduktVariante5.Location = new System.Drawing.Point(0, 108);
            this.pnlDZProduktVariante5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlDZProduktVariante5.Name = "pnlDZProduktVariante5";
            this.pnlDZProduktVariante5.Size = new System.Drawing.Size(886, 22);
            this.pnlDZProduktVariante5.TabIndex = 82;
            // 
            // lblDZProduktVariante5
            // 
            this.lblDZProduktVariante5.Location = new System.Drawing.Point(95, 0);
            this.lblDZProduktVariante5.Name = "lblDZProduktVariante5";
            this.lblDZProduktVariante5.Size = new System.Drawing.Size(104, 22);
            this.lblDZProduktVariante5.TabIndex = 33;
            this.lblDZProduktVariante5.Text = "Variante5";
            // 
            // label21
            // 
            this.label21.Location = new System.Drawing.Point(414, 0);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(76, 22);
            this.label21.TabIndex = 61;
            this.label21.Text = "vom Beitrag";
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(605, 0);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(120, 22);
            this.label22.TabIndex = 67;
            this.label22.Text = "der Beitragssumme";
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(819, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(40, 22);
            this.label23.TabIndex = 73;
            this.label23.Text = "Jahre";
            // 
            // lblVerteilungUeberschrift
            // 
            this.lblVerteilungUeberschrift.Location = new System.Drawing.Point(741, 17);
            this.lblVerteilungUeberschrift.Name = "lblVerteilungUeberschrift";
            this.lblVerteilungUeberschrift.Size = new System.Drawing.Size(156, 35);
            this.lblVerteilungUeberschrift.TabIndex = 38;
            this.lblVerteilungUeberschrift.Text = "Verteilung der Abschluss- und Vertriebskosten über";
            // 
            // lblAbschlusskostenUeberschrift
            // 
            this.lblAbschlusskostenUeberschrift.Location = new System.Drawing.Point(527, 17);
            this.lblAbschlusskostenUeberschrift.Name = "lblAbschlusskostenUeberschrift";
            this.lblAbschlusskostenUeberschrift.Size = new System.Drawing.Size(209, 35);
            this.lblAbschlusskostenUeberschrift.TabIndex = 37;
            this.lblAbschlusskostenUeberschrift.Text = "Abschluss- und Vertriebskosten der Versicherung";
            // 
            // lblVerwaltungskostenUeberschrift
            // 
            this.lblVerwaltungskostenUeberschrift.Location = new System.Drawing.Point(339, 17);
            this.lblVerwaltungskostenUeberschrift.Name = "lblVerwaltungskostenUeberschrift";
            this.lblVerwaltungskostenUeberschrift.Size = new System.Drawing.Size(186, 35);
            this.lblVerwaltungskostenUeberschrift.TabIndex = 36;
            this.lblVerwaltungskostenUeberschrift.Text = "Verwaltungskosten der Versicherung (in % vom Beitrag)";
            // 
            // lblRenditeUeberschrift
            // 
            this.lblRenditeUeberschrift.Location = new System.Drawing.Point(214, 17);
            this.lblRenditeUeberschrift.Name = "lblRenditeUeberschrift";
            this.lblRenditeUeberschrift.Size = new System.Drawing.Size(123, 35);
            this.lblRenditeUeberschrift.TabIndex = 35;
            this.lblRenditeUeberschrift.Text = "Rendite p.a. nach Kapitalanlagekosten";
            // 
            // btnInfoBAV
            // 
            appearance7.BackColor = System.Drawing.Color.Red;
            appearance7.ForeColor = System.Drawing.Color.Red;
            this.btnInfoBAV.Appearance = appearance7;
            this.btnInfoBAV.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoBAV.ForeColor = System.Drawing.Color.Red;
            this.btnInfoBAV.Location = new System.Drawing.Point(0, 0);
            this.btnInfoBAV.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoBAV.Name = "btnInfoBAV";
            this.btnInfoBAV.Size = new System.Drawing.Size(22, 22);
            this.btnInfoBAV.TabIndex = 30;
            this.btnInfoBAV.TabStop = false;
            this.btnInfoBAV.Tag = "infoButton";
            this.btnInfoBAV.Visible = false;
            this.btnInfoBAV.Click += new System.EventHandler(this.btnInfoBAV_Click);
            // 
            // neRenditeBAVProduktvariante1
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBAVProduktvariante1.Appearance = appearance2;
            this.neRenditeBAVProduktvariante1.AutoSize = false;
            this.neRenditeBAVProduktvariante1.DataFilter = percentageDataFilter1;
            this.neRenditeBAVProduktvariante1.Location = new System.Drawing.Point(207, 0);
            this.neRenditeBAVProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neRenditeBAVProduktvariante1.Name = "neRenditeBAVProduktvariante1";
            this.neRenditeBAVProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBAVProduktvariante1.PromptChar = ' ';
            this.neRenditeBAVProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBAVProduktvariante1.TabIndex = 1;
            this.neRenditeBAVProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBAVProduktvariante1.Validated += new System.EventHandler(this.neRenditeBAVProduktvariante1_Validated);
            // 
            // neVerwaltungskostenBAVProduktvariante1
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenBAVProduktvariante1.Appearance = appearance3;
            this.neVerwaltungskostenBAVProduktvariante1.AutoSize = false;
            this.neVerwaltungskostenBAVProduktvariante1.DataFilter = percentageDataFilter2;
            this.neVerwaltungskostenBAVProduktvariante1.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenBAVProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBAVProduktvariante1.MaxValue = ((object)(30));
            this.neVerwaltungskostenBAVProduktvariante1.Name = "neVerwaltungskostenBAVProduktvariante1";
            this.neVerwaltungskostenBAVProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenBAVProduktvariante1.PromptChar = ' ';
            this.neVerwaltungskostenBAVProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBAVProduktvariante1.TabIndex = 2;
            this.neVerwaltungskostenBAVProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBAVProduktvariante1.Validated += new System.EventHandler(this.neVerwaltungskostenBAVProduktvariante1_Validated);
            // 
            // neAbschlusskostenBAVProduktvariante1
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenBAVProduktvariante1.Appearance = appearance4;
            this.neAbschlusskostenBAVProduktvariante1.AutoSize = false;
            this.neAbschlusskostenBAVProduktvariante1.DataFilter = percentageDataFilter3;
            this.neAbschlusskostenBAVProduktvariante1.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenBAVProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBAVProduktvariante1.MaxValue = ((object)(15));
            this.neAbschlusskostenBAVProduktvariante1.Name = "neAbschlusskostenBAVProduktvariante1";
            this.neAbschlusskostenBAVProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenBAVProduktvariante1.PromptChar = ' ';
            this.neAbschlusskostenBAVProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBAVProduktvariante1.TabIndex = 3;
            this.neAbschlusskostenBAVProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBAVProduktvariante1.Validated += new System.EventHandler(this.neAbschlusskostenBAVProduktvariante1_Validated);
            // 
            // neVerteilungBAVProduktvariante1
            // 
            appearance32.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungBAVProduktvariante1.Appearance = appearance32;
            this.neVerteilungBAVProduktvariante1.AutoSize = false;
            this.neVerteilungBAVProduktvariante1.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBAVProduktvariante1.Name = "neVerteilungBAVProduktvariante1";
            this.neVerteilungBAVProduktvariante1.PromptChar = ' ';
            this.neVerteilungBAVProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBAVProduktvariante1.TabIndex = 4;
            this.neVerteilungBAVProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBAVProduktvariante1.Validated += new System.EventHandler(this.neVerteilungBAVProduktvariante1_Validated);
            // 
            // neRenditeBAVProduktvariante2
            // 
            appearance33.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBAVProduktvariante2.Appearance = appearance33;
            this.neRenditeBAVProduktvariante2.AutoSize = false;
            this.neRenditeBAVProduktvariante2.DataFilter = percentageDataFilter4;
            this.neRenditeBAVProduktvariante2.Location = new System.Drawing.Point(207, 0);
            this.neRenditeBAVProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neRenditeBAVProduktvariante2.Name = "neRenditeBAVProduktvariante2";
            this.neRenditeBAVProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBAVProduktvariante2.PromptChar = ' ';
            this.neRenditeBAVProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBAVProduktvariante2.TabIndex = 5;
            this.neRenditeBAVProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBAVProduktvariante2.Validated += new System.EventHandler(this.neRenditeBAVProduktvariante2_Validated);
            // 
            // neVerwaltungskostenBAVProduktvariante2
            // 
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenBAVProduktvariante2.Appearance = appearance34;
            this.neVerwaltungskostenBAVProduktvariante2.AutoSize = false;
            this.neVerwaltungskostenBAVProduktvariante2.DataFilter = percentageDataFilter5;
            this.neVerwaltungskostenBAVProduktvariante2.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenBAVProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBAVProduktvariante2.MaxValue = ((object)(30));
            this.neVerwaltungskostenBAVProduktvariante2.Name = "neVerwaltungskostenBAVProduktvariante2";
            this.neVerwaltungskostenBAVProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenBAVProduktvariante2.PromptChar = ' ';
            this.neVerwaltungskostenBAVProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBAVProduktvariante2.TabIndex = 6;
            this.neVerwaltungskostenBAVProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBAVProduktvariante2.Validated += new System.EventHandler(this.neVerwaltungskostenBAVProduktvariante2_Validated);
            // 
            // neAbschlusskostenBAVProduktvariante2
            // 
            appearance35.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenBAVProduktvariante2.Appearance = appearance35;
            this.neAbschlusskostenBAVProduktvariante2.AutoSize = false;
            this.neAbschlusskostenBAVProduktvariante2.DataFilter = percentageDataFilter6;
            this.neAbschlusskostenBAVProduktvariante2.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenBAVProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBAVProduktvariante2.MaxValue = ((object)(15));
            this.neAbschlusskostenBAVProduktvariante2.Name = "neAbschlusskostenBAVProduktvariante2";
            this.neAbschlusskostenBAVProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenBAVProduktvariante2.PromptChar = ' ';
            this.neAbschlusskostenBAVProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBAVProduktvariante2.TabIndex = 7;
            this.neAbschlusskostenBAVProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBAVProduktvariante2.Validated += new System.EventHandler(this.neAbschlusskostenBAVProduktvariante2_Validated);
            // 
            // neVerteilungBAVProduktvariante2
            // 
            appearance63.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungBAVProduktvariante2.Appearance = appearance63;
            this.neVerteilungBAVProduktvariante2.AutoSize = false;
            this.neVerteilungBAVProduktvariante2.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBAVProduktvariante2.Name = "neVerteilungBAVProduktvariante2";
            this.neVerteilungBAVProduktvariante2.PromptChar = ' ';
            this.neVerteilungBAVProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBAVProduktvariante2.TabIndex = 8;
            this.neVerteilungBAVProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBAVProduktvariante2.Validated += new System.EventHandler(this.neVerteilungBAVProduktvariante2_Validated);
            // 
            // neRenditeBAVProduktvariante3
            // 
            appearance64.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBAVProduktvariante3.Appearance = appearance64;
            this.neRenditeBAVProduktvariante3.AutoSize = false;
            this.neRenditeBAVProduktvariante3.DataFilter = percentageDataFilter7;
            this.neRenditeBAVProduktvariante3.Location = new System.Drawing.Point(207, 0);
            this.neRenditeBAVProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neRenditeBAVProduktvariante3.Name = "neRenditeBAVProduktvariante3";
            this.neRenditeBAVProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBAVProduktvariante3.PromptChar = ' ';
            this.neRenditeBAVProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBAVProduktvariante3.TabIndex = 5;
            this.neRenditeBAVProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBAVProduktvariante3.Validated += new System.EventHandler(this.neRenditeBAVProduktvariante3_Validated);
            // 
            // neVerwaltungskostenBAVProduktvariante3
            // 
            appearance65.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenBAVProduktvariante3.Appearance = appearance65;
            this.neVerwaltungskostenBAVProduktvariante3.AutoSize = false;
            this.neVerwaltungskostenBAVProduktvariante3.DataFilter = percentageDataFilter8;
            this.neVerwaltungskostenBAVProduktvariante3.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenBAVProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBAVProduktvariante3.MaxValue = ((object)(30));
            this.neVerwaltungskostenBAVProduktvariante3.Name = "neVerwaltungskostenBAVProduktvariante3";
            this.neVerwaltungskostenBAVProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenBAVProduktvariante3.PromptChar = ' ';
            this.neVerwaltungskostenBAVProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBAVProduktvariante3.TabIndex = 6;
            this.neVerwaltungskostenBAVProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBAVProduktvariante3.Validated += new System.EventHandler(this.neVerwaltungskostenBAVProduktvariante3_Validated);
            // 
            // neAbschlusskostenBAVProduktvariante3
            // 
            appearance66.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenBAVProduktvariante3.Appearance = appearance66;
            this.neAbschlusskostenBAVProduktvariante3.AutoSize = false;
            this.neAbschlusskostenBAVProduktvariante3.DataFilter = percentageDataFilter9;
            this.neAbschlusskostenBAVProduktvariante3.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenBAVProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBAVProduktvariante3.MaxValue = ((object)(15));
            this.neAbschlusskostenBAVProduktvariante3.Name = "neAbschlusskostenBAVProduktvariante3";
            this.neAbschlusskostenBAVProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenBAVProduktvariante3.PromptChar = ' ';
            this.neAbschlusskostenBAVProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBAVProduktvariante3.TabIndex = 7;
            this.neAbschlusskostenBAVProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBAVProduktvariante3.Validated += new System.EventHandler(this.neAbschlusskostenBAVProduktvariante3_Validated);
            // 
            // neVerteilungBAVProduktvariante3
            // 
            appearance94.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungBAVProduktvariante3.Appearance = appearance94;
            this.neVerteilungBAVProduktvariante3.AutoSize = false;
            this.neVerteilungBAVProduktvariante3.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBAVProduktvariante3.Name = "neVerteilungBAVProduktvariante3";
            this.neVerteilungBAVProduktvariante3.PromptChar = ' ';
            this.neVerteilungBAVProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBAVProduktvariante3.TabIndex = 8;
            this.neVerteilungBAVProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBAVProduktvariante3.Validated += new System.EventHandler(this.neVerteilungBAVProduktvariante3_Validated);
            // 
            // neRenditeBAVProduktvariante4
            // 
            appearance95.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBAVProduktvariante4.Appearance = appearance95;
            this.neRenditeBAVProduktvariante4.AutoSize = false;
            this.neRenditeBAVProduktvariante4.DataFilter = percentageDataFilter10;
            this.neRenditeBAVProduktvariante4.Location = new System.Drawing.Point(207, 0);
            this.neRenditeBAVProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neRenditeBAVProduktvariante4.Name = "neRenditeBAVProduktvariante4";
            this.neRenditeBAVProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBAVProduktvariante4.PromptChar = ' ';
            this.neRenditeBAVProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBAVProduktvariante4.TabIndex = 5;
            this.neRenditeBAVProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBAVProduktvariante4.Validated += new System.EventHandler(this.neRenditeBAVProduktvariante4_Validated);
            // 
            // neVerwaltungskostenBAVProduktvariante4
            // 
            appearance96.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenBAVProduktvariante4.Appearance = appearance96;
            this.neVerwaltungskostenBAVProduktvariante4.AutoSize = false;
            this.neVerwaltungskostenBAVProduktvariante4.DataFilter = percentageDataFilter11;
            this.neVerwaltungskostenBAVProduktvariante4.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenBAVProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBAVProduktvariante4.MaxValue = ((object)(30));
            this.neVerwaltungskostenBAVProduktvariante4.Name = "neVerwaltungskostenBAVProduktvariante4";
            this.neVerwaltungskostenBAVProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenBAVProduktvariante4.PromptChar = ' ';
            this.neVerwaltungskostenBAVProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBAVProduktvariante4.TabIndex = 6;
            this.neVerwaltungskostenBAVProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBAVProduktvariante4.Validated += new System.EventHandler(this.neVerwaltungskostenBAVProduktvariante4_Validated);
        }
        #endregion
    }
}
