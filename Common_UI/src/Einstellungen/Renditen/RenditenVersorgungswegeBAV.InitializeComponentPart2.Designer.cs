namespace Common_UI.Einstellungen.Renditen
{
    partial class RenditenVersorgungswegeBAV
    {
        private void InitializeComponentPart2()
        {
            this.pnlBAVProduktVariante3.ClientArea.Controls.Add(this.lblBAVProduktVariante3);
            this.pnlBAVProduktVariante3.ClientArea.Controls.Add(this.neRenditeBAVProduktvariante3);
            this.pnlBAVProduktVariante3.ClientArea.Controls.Add(this.neVerwaltungskostenBAVProduktvariante3);
            this.pnlBAVProduktVariante3.ClientArea.Controls.Add(this.neAbschlusskostenBAVProduktvariante3);
            this.pnlBAVProduktVariante3.ClientArea.Controls.Add(this.neVerteilungBAVProduktvariante3);
            this.pnlBAVProduktVariante3.ClientArea.Controls.Add(this.label2);
            this.pnlBAVProduktVariante3.ClientArea.Controls.Add(this.label3);
            this.pnlBAVProduktVariante3.ClientArea.Controls.Add(this.label4);
            this.pnlBAVProduktVariante3.Location = new System.Drawing.Point(0, 56);
            this.pnlBAVProduktVariante3.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBAVProduktVariante3.Name = "pnlBAVProduktVariante3";
            this.pnlBAVProduktVariante3.Size = new System.Drawing.Size(886, 22);
            this.pnlBAVProduktVariante3.TabIndex = 79;
            // 
            // lblBAVProduktVariante3
            // 
            this.lblBAVProduktVariante3.Location = new System.Drawing.Point(95, 0);
            this.lblBAVProduktVariante3.Name = "lblBAVProduktVariante3";
            this.lblBAVProduktVariante3.Size = new System.Drawing.Size(104, 22);
            this.lblBAVProduktVariante3.TabIndex = 4;
            this.lblBAVProduktVariante3.Text = "Variante3";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(414, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(76, 22);
            this.label2.TabIndex = 58;
            this.label2.Text = "vom Beitrag";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(605, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(120, 22);
            this.label3.TabIndex = 64;
            this.label3.Text = "der Beitragssumme";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(819, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(40, 22);
            this.label4.TabIndex = 70;
            this.label4.Text = "Jahre";
            // 
            // pnlBAVProduktVariante4
            // 
            this.pnlBAVProduktVariante4.ClientArea.Controls.Add(this.lblBAVProduktVariante4);
            this.pnlBAVProduktVariante4.ClientArea.Controls.Add(this.neRenditeBAVProduktvariante4);
            this.pnlBAVProduktVariante4.ClientArea.Controls.Add(this.neVerwaltungskostenBAVProduktvariante4);
            this.pnlBAVProduktVariante4.ClientArea.Controls.Add(this.neAbschlusskostenBAVProduktvariante4);
            this.pnlBAVProduktVariante4.ClientArea.Controls.Add(this.neVerteilungBAVProduktvariante4);
            this.pnlBAVProduktVariante4.ClientArea.Controls.Add(this.label49);
            this.pnlBAVProduktVariante4.ClientArea.Controls.Add(this.label50);
            this.pnlBAVProduktVariante4.ClientArea.Controls.Add(this.label51);
            this.pnlBAVProduktVariante4.Location = new System.Drawing.Point(0, 82);
            this.pnlBAVProduktVariante4.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBAVProduktVariante4.Name = "pnlBAVProduktVariante4";
            this.pnlBAVProduktVariante4.Size = new System.Drawing.Size(886, 22);
            this.pnlBAVProduktVariante4.TabIndex = 80;
            // 
            // lblBAVProduktVariante4
            // 
            this.lblBAVProduktVariante4.Location = new System.Drawing.Point(95, 0);
            this.lblBAVProduktVariante4.Name = "lblBAVProduktVariante4";
            this.lblBAVProduktVariante4.Size = new System.Drawing.Size(104, 22);
            this.lblBAVProduktVariante4.TabIndex = 4;
            this.lblBAVProduktVariante4.Text = "Variante4";
            // 
            // label49
            // 
            this.label49.Location = new System.Drawing.Point(414, 0);
            this.label49.Name = "label49";
            this.label49.Size = new System.Drawing.Size(76, 22);
            this.label49.TabIndex = 58;
            this.label49.Text = "vom Beitrag";
            // 
            // label50
            // 
            this.label50.Location = new System.Drawing.Point(605, 0);
            this.label50.Name = "label50";
            this.label50.Size = new System.Drawing.Size(120, 22);
            this.label50.TabIndex = 64;
            this.label50.Text = "der Beitragssumme";
            // 
            // label51
            // 
            this.label51.Location = new System.Drawing.Point(819, 0);
            this.label51.Name = "label51";
            this.label51.Size = new System.Drawing.Size(40, 22);
            this.label51.TabIndex = 70;
            this.label51.Text = "Jahre";
            // 
            // pnlBAVProduktVariante5
            // 
            this.pnlBAVProduktVariante5.ClientArea.Controls.Add(this.lblBAVProduktVariante5);
            this.pnlBAVProduktVariante5.ClientArea.Controls.Add(this.neRenditeBAVProduktvariante5);
            this.pnlBAVProduktVariante5.ClientArea.Controls.Add(this.neVerwaltungskostenBAVProduktvariante5);
            this.pnlBAVProduktVariante5.ClientArea.Controls.Add(this.neAbschlusskostenBAVProduktvariante5);
            this.pnlBAVProduktVariante5.ClientArea.Controls.Add(this.neVerteilungBAVProduktvariante5);
            this.pnlBAVProduktVariante5.ClientArea.Controls.Add(this.label53);
            this.pnlBAVProduktVariante5.ClientArea.Controls.Add(this.label54);
            this.pnlBAVProduktVariante5.ClientArea.Controls.Add(this.label55);
            this.pnlBAVProduktVariante5.Location = new System.Drawing.Point(0, 108);
            this.pnlBAVProduktVariante5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBAVProduktVariante5.Name = "pnlBAVProduktVariante5";
            ((Infragistics.Win.Misc.ControlLayoutManagerBase)this.ultraFlowLayoutManager3).SetPreferredSize(this.pnlBAVProduktVariante5, new System.Drawing.Size(886, 23));
            this.pnlBAVProduktVariante5.Size = new System.Drawing.Size(886, 23);
            this.pnlBAVProduktVariante5.TabIndex = 81;
            // 
            // lblBAVProduktVariante5
            // 
            this.lblBAVProduktVariante5.Location = new System.Drawing.Point(95, 0);
            this.lblBAVProduktVariante5.Name = "lblBAVProduktVariante5";
            this.lblBAVProduktVariante5.Size = new System.Drawing.Size(104, 22);
            this.lblBAVProduktVariante5.TabIndex = 4;
            this.lblBAVProduktVariante5.Text = "Variante5";
            // 
            // label53
            // 
            this.label53.Location = new System.Drawing.Point(414, 0);
            this.label53.Name = "label53";
            this.label53.Size = new System.Drawing.Size(76, 22);
            this.label53.TabIndex = 58;
            this.label53.Text = "vom Beitrag";
            // 
            // label54
            // 
            this.label54.Location = new System.Drawing.Point(605, 0);
            this.label54.Name = "label54";
            this.label54.Size = new System.Drawing.Size(120, 22);
            this.label54.TabIndex = 64;
            this.label54.Text = "der Beitragssumme";
            // 
            // label55
            // 
            this.label55.Location = new System.Drawing.Point(819, 0);
            this.label55.Name = "label55";
            this.label55.Size = new System.Drawing.Size(40, 22);
            this.label55.TabIndex = 70;
            this.label55.Text = "Jahre";
            // 
            // flpPK
            // 
            // 
            // flpPK.ClientArea
            // 
            this.flpPK.ClientArea.Controls.Add(this.ultraPanel2);
            this.flpPK.ClientArea.Controls.Add(this.flpPKProduktvarianten);
            this.flpPK.Location = new System.Drawing.Point(0, 167);
            this.flpPK.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpPK.Name = "flpPK";
            this.flpPK.Size = new System.Drawing.Size(886, 159);
            this.flpPK.TabIndex = 1;
            // 
            // ultraPanel2.ClientArea
            // 
            this.ultraPanel2.ClientArea.Controls.Add(this.btnInfoPK);
            this.ultraPanel2.ClientArea.Controls.Add(this.lblPK);
            this.ultraPanel2.Location = new System.Drawing.Point(0, 4);
            this.ultraPanel2.Name = "ultraPanel2";
            this.ultraPanel2.Size = new System.Drawing.Size(847, 22);
            this.ultraPanel2.TabIndex = 80;
            // 
            // lblPK
            // 
            this.lblPK.Location = new System.Drawing.Point(29, 0);
            this.lblPK.Margin = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.lblPK.Name = "lblPK";
            this.lblPK.Size = new System.Drawing.Size(409, 22);
            this.lblPK.TabIndex = 17;
            this.lblPK.Text = "Pensionskasse";
            // 
            // flpPKProduktvarianten
            // 
            // 
            // flpPKProduktvarianten.ClientArea
            // 
            this.flpPKProduktvarianten.ClientArea.Controls.Add(this.pnlPKProduktVariante1);
            this.flpPKProduktvarianten.ClientArea.Controls.Add(this.pnlPKProduktVariante2);
            this.flpPKProduktvarianten.ClientArea.Controls.Add(this.pnlPKProduktVariante3);
            this.flpPKProduktvarianten.ClientArea.Controls.Add(this.pnlPKProduktVariante4);
            this.flpPKProduktvarianten.ClientArea.Controls.Add(this.pnlPKProduktVariante5);
            this.flpPKProduktvarianten.Location = new System.Drawing.Point(0, 30);
            this.flpPKProduktvarianten.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpPKProduktvarianten.Name = "flpPKProduktvarianten";
            this.flpPKProduktvarianten.Size = new System.Drawing.Size(886, 131);
            this.flpPKProduktvarianten.TabIndex = 79;
            // 
            // pnlPKProduktVariante1
            // 
            this.pnlPKProduktVariante1.ClientArea.Controls.Add(this.lblPKProduktVariante1);
            this.pnlPKProduktVariante1.ClientArea.Controls.Add(this.neRenditePKProduktvariante1);
            this.pnlPKProduktVariante1.ClientArea.Controls.Add(this.neVerwaltungskostenPKProduktvariante1);
            this.pnlPKProduktVariante1.ClientArea.Controls.Add(this.neAbschlusskostenPKProduktvariante1);
            this.pnlPKProduktVariante1.ClientArea.Controls.Add(this.neVerteilungPKProduktvariante1);
            this.pnlPKProduktVariante1.ClientArea.Controls.Add(this.lblVerwaltungPKP1);
            this.pnlPKProduktVariante1.ClientArea.Controls.Add(this.lblAbschlussPKP1);
            this.pnlPKProduktVariante1.ClientArea.Controls.Add(this.lblVerteilungPKP1);
            this.pnlPKProduktVariante1.Location = new System.Drawing.Point(0, 4);
            this.pnlPKProduktVariante1.Margin = new System.Windows.Forms.Padding(0);
            this.pnlPKProduktVariante1.Name = "pnlPKProduktVariante1";
            this.pnlPKProduktVariante1.Size = new System.Drawing.Size(886, 22);
            this.pnlPKProduktVariante1.TabIndex = 0;
            // 
            // lblPKProduktVariante1
            // 
            this.lblPKProduktVariante1.Location = new System.Drawing.Point(95, 0);
            this.lblPKProduktVariante1.Name = "lblPKProduktVariante1";
            this.lblPKProduktVariante1.Size = new System.Drawing.Size(104, 22);
            this.lblPKProduktVariante1.TabIndex = 32;
            this.lblPKProduktVariante1.Text = "Variante1";
            // 
            // lblVerwaltungPKP1
            // 
            this.lblVerwaltungPKP1.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungPKP1.Name = "lblVerwaltungPKP1";
            this.lblVerwaltungPKP1.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungPKP1.TabIndex = 60;
            this.lblVerwaltungPKP1.Text = "vom Beitrag";
            // 
            // lblAbschlussPKP1
            // 
            this.lblAbschlussPKP1.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussPKP1.Name = "lblAbschlussPKP1";
            this.lblAbschlussPKP1.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussPKP1.TabIndex = 66;
            this.lblAbschlussPKP1.Text = "der Beitragssumme";
            // 
            // lblVerteilungPKP1
            // 
            this.lblVerteilungPKP1.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungPKP1.Name = "lblVerteilungPKP1";
            this.lblVerteilungPKP1.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungPKP1.TabIndex = 72;
            this.lblVerteilungPKP1.Text = "Jahre";
            // 
            // pnlPKProduktVariante2
            // 
            this.pnlPKProduktVariante2.ClientArea.Controls.Add(this.lblPKProduktVariante2);
            this.pnlPKProduktVariante2.ClientArea.Controls.Add(this.neRenditePKProduktvariante2);
            this.pnlPKProduktVariante2.ClientArea.Controls.Add(this.neVerwaltungskostenPKProduktvariante2);
            this.pnlPKProduktVariante2.ClientArea.Controls.Add(this.neAbschlusskostenPKProduktvariante2);
            this.pnlPKProduktVariante2.ClientArea.Controls.Add(this.neVerteilungPKProduktvariante2);
            this.pnlPKProduktVariante2.ClientArea.Controls.Add(this.lblVerwaltungPKP2);
            this.pnlPKProduktVariante2.ClientArea.Controls.Add(this.lblAbschlussPKP2);
            this.pnlPKProduktVariante2.ClientArea.Controls.Add(this.lblVerteilungPKP2);
            this.pnlPKProduktVariante2.Location = new System.Drawing.Point(0, 30);
            this.pnlPKProduktVariante2.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPKProduktVariante2.Name = "pnlPKProduktVariante2";
            this.pnlPKProduktVariante2.Size = new System.Drawing.Size(886, 22);
            this.pnlPKProduktVariante2.TabIndex = 1;
            // 
            // lblPKProduktVariante2
            // 
            this.lblPKProduktVariante2.Location = new System.Drawing.Point(95, 0);
            this.lblPKProduktVariante2.Name = "lblPKProduktVariante2";
            this.lblPKProduktVariante2.Size = new System.Drawing.Size(104, 22);
            this.lblPKProduktVariante2.TabIndex = 33;
            this.lblPKProduktVariante2.Text = "Variante2";
            // 
            // lblVerwaltungPKP2
            // 
            this.lblVerwaltungPKP2.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungPKP2.Name = "lblVerwaltungPKP2";
            this.lblVerwaltungPKP2.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungPKP2.TabIndex = 61;
            this.lblVerwaltungPKP2.Text = "vom Beitrag";
            // 
            // lblAbschlussPKP2
            // 
            this.lblAbschlussPKP2.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussPKP2.Name = "lblAbschlussPKP2";
            this.lblAbschlussPKP2.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussPKP2.TabIndex = 67;
            this.lblAbschlussPKP2.Text = "der Beitragssumme";
            // 
            // lblVerteilungPKP2
            // 
            this.lblVerteilungPKP2.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungPKP2.Name = "lblVerteilungPKP2";
            this.lblVerteilungPKP2.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungPKP2.TabIndex = 73;
            this.lblVerteilungPKP2.Text = "Jahre";
            // 
            // pnlPKProduktVariante3
            // 
            this.pnlPKProduktVariante3.ClientArea.Controls.Add(this.lblPKProduktVariante3);
            this.pnlPKProduktVariante3.ClientArea.Controls.Add(this.neRenditePKProduktvariante3);
            this.pnlPKProduktVariante3.ClientArea.Controls.Add(this.neVerwaltungskostenPKProduktvariante3);
            this.pnlPKProduktVariante3.ClientArea.Controls.Add(this.neAbschlusskostenPKProduktvariante3);
            this.pnlPKProduktVariante3.ClientArea.Controls.Add(this.neVerteilungPKProduktvariante3);
            this.pnlPKProduktVariante3.ClientArea.Controls.Add(this.label5);
            this.pnlPKProduktVariante3.ClientArea.Controls.Add(this.label6);
            this.pnlPKProduktVariante3.ClientArea.Controls.Add(this.label7);
            this.pnlPKProduktVariante3.Location = new System.Drawing.Point(0, 56);
            this.pnlPKProduktVariante3.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPKProduktVariante3.Name = "pnlPKProduktVariante3";
            this.pnlPKProduktVariante3.Size = new System.Drawing.Size(886, 22);
            this.pnlPKProduktVariante3.TabIndex = 80;
            // 
            // lblPKProduktVariante3
            // 
            this.lblPKProduktVariante3.Location = new System.Drawing.Point(95, 0);
            this.lblPKProduktVariante3.Name = "lblPKProduktVariante3";
            this.lblPKProduktVariante3.Size = new System.Drawing.Size(104, 22);
            this.lblPKProduktVariante3.TabIndex = 33;
            this.lblPKProduktVariante3.Text = "Variante3";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(414, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(76, 22);
            this.label5.TabIndex = 61;
            this.label5.Text = "vom Beitrag";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(605, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(120, 22);
            this.label6.TabIndex = 67;
            this.label6.Text = "der Beitragssumme";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(819, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(40, 22);
            this.label7.TabIndex = 73;
            this.label7.Text = "Jahre";
            // 
            // pnlPKProduktVariante4
            // 
            this.pnlPKProduktVariante4.ClientArea.Controls.Add(this.lblPKProduktVariante4);
            this.pnlPKProduktVariante4.ClientArea.Controls.Add(this.neRenditePKProduktvariante4);
            this.pnlPKProduktVariante4.ClientArea.Controls.Add(this.neVerwaltungskostenPKProduktvariante4);
            this.pnlPKProduktVariante4.ClientArea.Controls.Add(this.neAbschlusskostenPKProduktvariante4);
            this.pnlPKProduktVariante4.ClientArea.Controls.Add(this.neVerteilungPKProduktvariante4);
            this.pnlPKProduktVariante4.ClientArea.Controls.Add(this.label41);
            this.pnlPKProduktVariante4.ClientArea.Controls.Add(this.label42);
            this.pnlPKProduktVariante4.ClientArea.Controls.Add(this.label43);
            this.pnlPKProduktVariante4.Location = new System.Drawing.Point(0, 82);
            this.pnlPKProduktVariante4.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPKProduktVariante4.Name = "pnlPKProduktVariante4";
            this.pnlPKProduktVariante4.Size = new System.Drawing.Size(886, 22);
            this.pnlPKProduktVariante4.TabIndex = 81;
            // 
            // lblPKProduktVariante4
            // 
            this.lblPKProduktVariante4.Location = new System.Drawing.Point(95, 0);
            this.lblPKProduktVariante4.Name = "lblPKProduktVariante4";
            this.lblPKProduktVariante4.Size = new System.Drawing.Size(104, 22);
            this.lblPKProduktVariante4.TabIndex = 33;
            this.lblPKProduktVariante4.Text = "Variante4";
            // 
            // label41
            // 
            this.label41.Location = new System.Drawing.Point(414, 0);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(76, 22);
            this.label41.TabIndex = 61;
            this.label41.Text = "vom Beitrag";
            // 
            // label42
            // 
            this.label42.Location = new System.Drawing.Point(605, 0);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(120, 22);
            this.label42.TabIndex = 67;
            this.label42.Text = "der Beitragssumme";
            // 
            // label43
            // 
            this.label43.Location = new System.Drawing.Point(819, 0);
            this.label43.Name = "label43";
            this.label43.Size = new System.Drawing.Size(40, 22);
            this.label43.TabIndex = 73;
            this.label43.Text = "Jahre";
            // 
            // pnlPKProduktVariante5
            // 
            this.pnlPKProduktVariante5.ClientArea.Controls.Add(this.lblPKProduktVariante5);
            this.pnlPKProduktVariante5.ClientArea.Controls.Add(this.neRenditePKProduktvariante5);
            this.pnlPKProduktVariante5.ClientArea.Controls.Add(this.neVerwaltungskostenPKProduktvariante5);
            this.pnlPKProduktVariante5.ClientArea.Controls.Add(this.neAbschlusskostenPKProduktvariante5);
            this.pnlPKProduktVariante5.ClientArea.Controls.Add(this.neVerteilungPKProduktvariante5);
            this.pnlPKProduktVariante5.ClientArea.Controls.Add(this.label45);
            this.pnlPKProduktVariante5.ClientArea.Controls.Add(this.label46);
            this.pnlPKProduktVariante5.ClientArea.Controls.Add(this.label47);
            this.pnlPKProduktVariante5.Location = new System.Drawing.Point(0, 108);
            this.pnlPKProduktVariante5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPKProduktVariante5.Name = "pnlPKProduktVariante5";
            this.pnlPKProduktVariante5.Size = new System.Drawing.Size(886, 22);
            this.pnlPKProduktVariante5.TabIndex = 82;
            // 
            // lblPKProduktVariante5
            // 
            this.lblPKProduktVariante5.Location = new System.Drawing.Point(95, 0);
            this.lblPKProduktVariante5.Name = "lblPKProduktVariante5";
            this.lblPKProduktVariante5.Size = new System.Drawing.Size(104, 22);
            this.lblPKProduktVariante5.TabIndex = 33;
            this.lblPKProduktVariante5.Text = "Variante5";
            // 
            // label45
            // 
            this.label45.Location = new System.Drawing.Point(414, 0);
            this.label45.Name = "label45";
            this.label45.Size = new System.Drawing.Size(76, 22);
            this.label45.TabIndex = 61;
            this.label45.Text = "vom Beitrag";
            // 
            // label46
            // 
            this.label46.Location = new System.Drawing.Point(605, 0);
            this.label46.Name = "label46";
            this.label46.Size = new System.Drawing.Size(120, 22);
            this.label46.TabIndex = 67;
            this.label46.Text = "der Beitragssumme";
            // 
            // label47
            // 
            this.label47.Location = new System.Drawing.Point(819, 0);
            this.label47.Name = "label47";
            this.label47.Size = new System.Drawing.Size(40, 22);
            this.label47.TabIndex = 73;
            this.label47.Text = "Jahre";
            // 
            // flpPF
            // 
            // 
            // flpPF.ClientArea
            // 
            this.flpPF.ClientArea.Controls.Add(this.ultraPanel3);
            this.flpPF.ClientArea.Controls.Add(this.flpPFProduktvarianten);
            this.flpPF.Location = new System.Drawing.Point(0, 330);
            this.flpPF.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpPF.Name = "flpPF";
            this.flpPF.Size = new System.Drawing.Size(886, 159);
            this.flpPF.TabIndex = 2;
            // 
            // ultraPanel3.ClientArea
            // 
            this.ultraPanel3.ClientArea.Controls.Add(this.btnInfoPF);
            this.ultraPanel3.ClientArea.Controls.Add(this.lblPF);
            this.ultraPanel3.Location = new System.Drawing.Point(0, 4);
            this.ultraPanel3.Name = "ultraPanel3";
            this.ultraPanel3.Size = new System.Drawing.Size(847, 22);
            this.ultraPanel3.TabIndex = 81;
            // 
            // lblPF
            // 
            this.lblPF.Location = new System.Drawing.Point(29, 0);
            this.lblPF.Margin = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.lblPF.Name = "lblPF";
            this.lblPF.Size = new System.Drawing.Size(399, 22);
            this.lblPF.TabIndex = 17;
            this.lblPF.Text = "Pensionsfonds";
            // 
            // flpPFProduktvarianten
            // 
            // 
            // flpPFProduktvarianten.ClientArea
            // 
            this.flpPFProduktvarianten.ClientArea.Controls.Add(this.pnlPFProduktVariante1);
            this.flpPFProduktvarianten.ClientArea.Controls.Add(this.pnlPFProduktVariante2);
            this.flpPFProduktvarianten.ClientArea.Controls.Add(this.pnlPFProduktVariante3);
            this.flpPFProduktvarianten.ClientArea.Controls.Add(this.pnlPFProduktVariante4);
            this.flpPFProduktvarianten.ClientArea.Controls.Add(this.pnlPFProduktVariante5);
            this.flpPFProduktvarianten.Location = new System.Drawing.Point(0, 30);
            this.flpPFProduktvarianten.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpPFProduktvarianten.Name = "flpPFProduktvarianten";
            this.flpPFProduktvarianten.Size = new System.Drawing.Size(886, 131);
            this.flpPFProduktvarianten.TabIndex = 79;
            // 
            // pnlPFProduktVariante1
            // 
            this.pnlPFProduktVariante1.ClientArea.Controls.Add(this.lblPFProduktVariante1);
            this.pnlPFProduktVariante1.ClientArea.Controls.Add(this.neRenditePFProduktvariante1);
            this.pnlPFProduktVariante1.ClientArea.Controls.Add(this.neVerwaltungskostenPFProduktvariante1);
            this.pnlPFProduktVariante1.ClientArea.Controls.Add(this.neAbschlusskostenPFProduktvariante1);
            this.pnlPFProduktVariante1.ClientArea.Controls.Add(this.neVerteilungPFProduktvariante1);
            this.pnlPFProduktVariante1.ClientArea.Controls.Add(this.lblVerwaltungPFP1);
            this.pnlPFProduktVariante1.ClientArea.Controls.Add(this.lblAbschlussPFP1);
            this.pnlPFProduktVariante1.ClientArea.Controls.Add(this.lblVerteilungPFP1);
            this.pnlPFProduktVariante1.Location = new System.Drawing.Point(0, 4);
            this.pnlPFProduktVariante1.Margin = new System.Windows.Forms.Padding(0);
            this.pnlPFProduktVariante1.Name = "pnlPFProduktVariante1";
            this.pnlPFProduktVariante1.Size = new System.Drawing.Size(886, 22);
            this.pnlPFProduktVariante1.TabIndex = 0;
            // 
            // lblPFProduktVariante1
            // 
            this.lblPFProduktVariante1.Location = new System.Drawing.Point(95, 0);
            this.lblPFProduktVariante1.Name = "lblPFProduktVariante1";
            this.lblPFProduktVariante1.Size = new System.Drawing.Size(104, 22);
            this.lblPFProduktVariante1.TabIndex = 32;
            this.lblPFProduktVariante1.Text = "Variante1";
            // 
            // lblVerwaltungPFP1
            // 
            this.lblVerwaltungPFP1.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungPFP1.Name = "lblVerwaltungPFP1";
            this.lblVerwaltungPFP1.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungPFP1.TabIndex = 60;
            this.lblVerwaltungPFP1.Text = "vom Beitrag";
            // 
            // lblAbschlussPFP1
            // 
            this.lblAbschlussPFP1.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussPFP1.Name = "lblAbschlussPFP1";
            this.lblAbschlussPFP1.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussPFP1.TabIndex = 66;
            this.lblAbschlussPFP1.Text = "der Beitragssumme";
            // 
            // lblVerteilungPFP1
            // 
            this.lblVerteilungPFP1.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungPFP1.Name = "lblVerteilungPFP1";
            this.lblVerteilungPFP1.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungPFP1.TabIndex = 72;
            this.lblVerteilungPFP1.Text = "Jahre";
            // 
            // pnlPFProduktVariante2
            // 
            this.pnlPFProduktVariante2.ClientArea.Controls.Add(this.lblPFProduktVariante2);
            this.pnlPFProduktVariante2.ClientArea.Controls.Add(this.neRenditePFProduktvariante2);
            this.pnlPFProduktVariante2.ClientArea.Controls.Add(this.neVerwaltungskostenPFProduktvariante2);
            this.pnlPFProduktVariante2.ClientArea.Controls.Add(this.neAbschlusskostenPFProduktvariante2);
            this.pnlPFProduktVariante2.ClientArea.Controls.Add(this.neVerteilungPFProduktvariante2);
            this.pnlPFProduktVariante2.ClientArea.Controls.Add(this.lblVerwaltungPFP2);
            this.pnlPFProduktVariante2.ClientArea.Controls.Add(this.lblAbschlussPFP2);
            this.pnlPFProduktVariante2.ClientArea.Controls.Add(this.lblVerteilungPFP2);
            this.pnlPFProduktVariante2.Location = new System.Drawing.Point(0, 30);
            this.pnlPFProduktVariante2.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPFProduktVariante2.Name = "pnlPFProduktVariante2";
            this.pnlPFProduktVariante2.Size = new System.Drawing.Size(886, 22);
            this.pnlPFProduktVariante2.TabIndex = 1;
            // 
            // lblPFProduktVariante2
            // 
            this.lblPFProduktVariante2.Location = new System.Drawing.Point(95, 0);
            this.lblPFProduktVariante2.Name = "lblPFProduktVariante2";
            this.lblPFProduktVariante2.Size = new System.Drawing.Size(104, 22);
            this.lblPFProduktVariante2.TabIndex = 33;
            this.lblPFProduktVariante2.Text = "Variante2";
            // 
            // lblVerwaltungPFP2
            // 
            this.lblVerwaltungPFP2.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungPFP2.Name = "lblVerwaltungPFP2";
            this.lblVerwaltungPFP2.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungPFP2.TabIndex = 61;
            this.lblVerwaltungPFP2.Text = "vom Beitrag";
            // 
            // lblAbschlussPFP2
            // 
            this.lblAbschlussPFP2.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussPFP2.Name = "lblAbschlussPFP2";
            this.lblAbschlussPFP2.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussPFP2.TabIndex = 67;
            this.lblAbschlussPFP2.Text = "der Beitragssumme";
            // 
            // lblVerteilungPFP2
            // 
            this.lblVerteilungPFP2.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungPFP2.Name = "lblVerteilungPFP2";
            this.lblVerteilungPFP2.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungPFP2.TabIndex = 73;
            this.lblVerteilungPFP2.Text = "Jahre";
            // 
            // pnlPFProduktVariante3
            // 
            this.pnlPFProduktVariante3.ClientArea.Controls.Add(this.lblPFProduktVariante3);
            this.pnlPFProduktVariante3.ClientArea.Controls.Add(this.neRenditePFProduktvariante3);
            this.pnlPFProduktVariante3.ClientArea.Controls.Add(this.neVerwaltungskostenPFProduktvariante3);
            this.pnlPFProduktVariante3.ClientArea.Controls.Add(this.neAbschlusskostenPFProduktvariante3);
            this.pnlPFProduktVariante3.ClientArea.Controls.Add(this.neVerteilungPFProduktvariante3);
            this.pnlPFProduktVariante3.ClientArea.Controls.Add(this.label8);
            this.pnlPFProduktVariante3.ClientArea.Controls.Add(this.label9);
            this.pnlPFProduktVariante3.ClientArea.Controls.Add(this.label10);
            this.pnlPFProduktVariante3.Location = new System.Drawing.Point(0, 56);
            this.pnlPFProduktVariante3.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPFProduktVariante3.Name = "pnlPFProduktVariante3";
            this.pnlPFProduktVariante3.Size = new System.Drawing.Size(886, 22);
            this.pnlPFProduktVariante3.TabIndex = 2;
            // 
            // lblPFProduktVariante3
            // 
            this.lblPFProduktVariante3.Location = new System.Drawing.Point(95, 0);
            this.lblPFProduktVariante3.Name = "lblPFProduktVariante3";
            this.lblPFProduktVariante3.Size = new System.Drawing.Size(104, 22);
            this.lblPFProduktVariante3.TabIndex = 33;
            this.lblPFProduktVariante3.Text = "Variante3";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(414, 0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(76, 22);
            this.label8.TabIndex = 61;
            this.label8.Text = "vom Beitrag";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(605, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(120, 22);
            this.label9.TabIndex = 67;
            this.label9.Text = "der Beitragssumme";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(819, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(40, 22);
            this.label10.TabIndex = 73;
            this.label10.Text = "Jahre";
            // 
            // pnlPFProduktVariante4
            // 
            this.pnlPFProduktVariante4.ClientArea.Controls.Add(this.lblPFProduktVariante4);
            this.pnlPFProduktVariante4.ClientArea.Controls.Add(this.neRenditePFProduktvariante4);
            this.pnlPFProduktVariante4.ClientArea.Controls.Add(this.neVerwaltungskostenPFProduktvariante4);
            this.pnlPFProduktVariante4.ClientArea.Controls.Add(this.neAbschlusskostenPFProduktvariante4);
            this.pnlPFProduktVariante4.ClientArea.Controls.Add(this.neVerteilungPFProduktvariante4);
            this.pnlPFProduktVariante4.ClientArea.Controls.Add(this.label33);
            this.pnlPFProduktVariante4.ClientArea.Controls.Add(this.label34);
            this.pnlPFProduktVariante4.ClientArea.Controls.Add(this.label35);
            this.pnlPFProduktVariante4.Location = new System.Drawing.Point(0, 82);
            this.pnlPFProduktVariante4.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPFProduktVariante4.Name = "pnlPFProduktVariante4";
            this.pnlPFProduktVariante4.Size = new System.Drawing.Size(886, 22);
            this.pnlPFProduktVariante4.TabIndex = 81;
            // 
            // lblPFProduktVariante4
            // 
            this.lblPFProduktVariante4.Location = new System.Drawing.Point(95, 0);
            this.lblPFProduktVariante4.Name = "lblPFProduktVariante4";
            this.lblPFProduktVariante4.Size = new System.Drawing.Size(104, 22);
            this.lblPFProduktVariante4.TabIndex = 33;
            this.lblPFProduktVariante4.Text = "Variante4";
            // 
            // label33
            // 
            this.label33.Location = new System.Drawing.Point(414, 0);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(76, 22);
            this.label33.TabIndex = 61;
            this.label33.Text = "vom Beitrag";
            // 
            // label34
            // 
            this.label34.Location = new System.Drawing.Point(605, 0);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(120, 22);
            this.label34.TabIndex = 67;
            this.label34.Text = "der Beitragssumme";
            // 
            // label35
            // 
            this.label35.Location = new System.Drawing.Point(819, 0);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(40, 22);
            this.label35.TabIndex = 73;
            this.label35.Text = "Jahre";
            // 
            // pnlPFProduktVariante5
            // 
            this.pnlPFProduktVariante5.ClientArea.Controls.Add(this.lblPFProduktVariante5);
            this.pnlPFProduktVariante5.ClientArea.Controls.Add(this.neRenditePFProduktvariante5);
            this.pnlPFProduktVariante5.ClientArea.Controls.Add(this.neVerwaltungskostenPFProduktvariante5);
            this.pnlPFProduktVariante5.ClientArea.Controls.Add(this.neAbschlusskostenPFProduktvariante5);
            this.pnlPFProduktVariante5.ClientArea.Controls.Add(this.neVerteilungPFProduktvariante5);
            this.pnlPFProduktVariante5.ClientArea.Controls.Add(this.label37);
            this.pnlPFProduktVariante5.ClientArea.Controls.Add(this.label38);
            this.pnlPFProduktVariante5.ClientArea.Controls.Add(this.label39);
            this.pnlPFProduktVariante5.Location = new System.Drawing.Point(0, 108);
            this.pnlPFProduktVariante5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPFProduktVariante5.Name = "pnlPFProduktVariante5";
            this.pnlPFProduktVariante5.Size = new System.Drawing.Size(886, 22);
            this.pnlPFProduktVariante5.TabIndex = 82;
            // 
            // lblPFProduktVariante5
            // 
            this.lblPFProduktVariante5.Location = new System.Drawing.Point(95, 0);
            this.lblPFProduktVariante5.Name = "lblPFProduktVariante5";
            this.lblPFProduktVariante5.Size = new System.Drawing.Size(104, 22);
            this.lblPFProduktVariante5.TabIndex = 33;
            this.lblPFProduktVariante5.Text = "Variante5";
            // 
            // label37
            // 
            this.label37.Location = new System.Drawing.Point(414, 0);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(76, 22);
            this.label37.TabIndex = 61;
            this.label37.Text = "vom Beitrag";
            // 
            // label38
            // 
            this.label38.Location = new System.Drawing.Point(605, 0);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(120, 22);
            this.label38.TabIndex = 67;
            this.label38.Text = "der Beitragssumme";
            // 
            // label39
            // 
            this.label39.Location = new System.Drawing.Point(819, 0);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(40, 22);
            this.label39.TabIndex = 73;
            this.label39.Text = "Jahre";
            // 
            // flpUK
            // 
            // 
            // flpUK.ClientArea
            // 
            this.flpUK.ClientArea.Controls.Add(this.ultraPanel4);
            this.flpUK.ClientArea.Controls.Add(this.flpUKProduktvarianten);
            this.flpUK.Location = new System.Drawing.Point(0, 493);
            this.flpUK.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpUK.Name = "flpUK";
            this.flpUK.Size = new System.Drawing.Size(886, 160);
            this.flpUK.TabIndex = 3;
            // 
            // ultraPanel4.ClientArea
            // 
            this.ultraPanel4.ClientArea.Controls.Add(this.btnInfoUK);
            this.ultraPanel4.ClientArea.Controls.Add(this.lblUK);
            this.ultraPanel4.Location = new System.Drawing.Point(0, 4);
            this.ultraPanel4.Name = "ultraPanel4";
            this.ultraPanel4.Size = new System.Drawing.Size(859, 22);
            this.ultraPanel4.TabIndex = 80;
            // 
            // lblUK
            // 
            this.lblUK.Location = new System.Drawing.Point(29, 0);
            this.lblUK.Margin = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.lblUK.Name = "lblUK";
            this.lblUK.Size = new System.Drawing.Size(399, 22);
            this.lblUK.TabIndex = 17;
            this.lblUK.Text = "Unterstützungskasse";
            // 
            // flpUKProduktvarianten
            // 
            // 
            // flpUKProduktvarianten.ClientArea
            // 
            this.flpUKProduktvarianten.ClientArea.Controls.Add(this.pnlUKProduktVariante1);
            this.flpUKProduktvarianten.ClientArea.Controls.Add(this.pnlUKProduktVariante2);
            this.flpUKProduktvarianten.ClientArea.Controls.Add(this.pnlUKProduktVariante3);
            this.flpUKProduktvarianten.ClientArea.Controls.Add(this.pnlUKProduktVariante4);
            this.flpUKProduktvarianten.ClientArea.Controls.Add(this.pnlUKProduktVariante5);
            this.flpUKProduktvarianten.Location = new System.Drawing.Point(0, 30);
            this.flpUKProduktvarianten.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpUKProduktvarianten.Name = "flpUKProduktvarianten";
            this.flpUKProduktvarianten.Size = new System.Drawing.Size(886, 131);
            this.flpUKProduktvarianten.TabIndex = 79;
            // 
            // pnlUKProduktVariante1
            // 
            this.pnlUKProduktVariante1.ClientArea.Controls.Add(this.lblUKProduktVariante1);
            this.pnlUKProduktVariante1.ClientArea.Controls.Add(this.neRenditeUKProduktvariante1);
            this.pnlUKProduktVariante1.ClientArea.Controls.Add(this.neVerwaltungskostenUKProduktvariante1);
            this.pnlUKProduktVariante1.ClientArea.Controls.Add(this.neAbschlusskostenUKProduktvariante1);
            this.pnlUKProduktVariante1.ClientArea.Controls.Add(this.neVerteilungUKProduktvariante1);
            this.pnlUKProduktVariante1.ClientArea.Controls.Add(this.lblVerwaltungUKP1);
            this.pnlUKProduktVariante1.ClientArea.Controls.Add(this.lblAbschlussUKP1);
            this.pnlUKProduktVariante1.ClientArea.Controls.Add(this.lblVerteilungUKP1);
            this.pnlUKProduktVariante1.Location = new System.Drawing.Point(0, 4);
            this.pnlUKProduktVariante1.Margin = new System.Windows.Forms.Padding(0);
            this.pnlUKProduktVariante1.Name = "pnlUKProduktVariante1";
            this.pnlUKProduktVariante1.Size = new System.Drawing.Size(886, 22);
            this.pnlUKProduktVariante1.TabIndex = 0;
            // 
            // lblUKProduktVariante1
            // 
            this.lblUKProduktVariante1.Location = new System.Drawing.Point(95, 0);
            this.lblUKProduktVariante1.Name = "lblUKProduktVariante1";
            this.lblUKProduktVariante1.Size = new System.Drawing.Size(104, 22);
            this.lblUKProduktVariante1.TabIndex = 32;
            this.lblUKProduktVariante1.Text = "Variante1";
            // 
            // lblVerwaltungUKP1
            // 
            this.lblVerwaltungUKP1.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungUKP1.Name = "lblVerwaltungUKP1";
            this.lblVerwaltungUKP1.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungUKP1.TabIndex = 60;
            this.lblVerwaltungUKP1.Text = "vom Beitrag";
            // 
            // lblAbschlussUKP1
            // 
            this.lblAbschlussUKP1.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussUKP1.Name = "lblAbschlussUKP1";
            this.lblAbschlussUKP1.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussUKP1.TabIndex = 66;
            this.lblAbschlussUKP1.Text = "der Beitragssumme";
            // 
            // lblVerteilungUKP1
            // 
            this.lblVerteilungUKP1.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungUKP1.Name = "lblVerteilungUKP1";
            this.lblVerteilungUKP1.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungUKP1.TabIndex = 72;
            this.lblVerteilungUKP1.Text = "Jahre";
            // 
            // pnlUKProduktVariante2
            // 
            this.pnlUKProduktVariante2.ClientArea.Controls.Add(this.lblUKProduktVariante2);
            this.pnlUKProduktVariante2.ClientArea.Controls.Add(this.neRenditeUKProduktvariante2);
            this.pnlUKProduktVariante2.ClientArea.Controls.Add(this.neVerwaltungskostenUKProduktvariante2);
            this.pnlUKProduktVariante2.ClientArea.Controls.Add(this.neAbschlusskostenUKProduktvariante2);
            this.pnlUKProduktVariante2.ClientArea.Controls.Add(this.neVerteilungUKProduktvariante2);
            this.pnlUKProduktVariante2.ClientArea.Controls.Add(this.lblVerwaltungUKP2);
            this.pnlUKProduktVariante2.ClientArea.Controls.Add(this.lblAbschlussUKP2);
            this.pnlUKProduktVariante2.ClientArea.Controls.Add(this.lblVerteilungUKP2);
            this.pnlUKProduktVariante2.Location = new System.Drawing.Point(0, 30);
            this.pnlUKProduktVariante2.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlUKProduktVariante2.Name = "pnlUKProduktVariante2";
            this.pnlUKProduktVariante2.Size = new System.Drawing.Size(886, 22);
            this.pnlUKProduktVariante2.TabIndex = 1;
            // 
            // lblUKProduktVariante2
            // 
            this.lblUKProduktVariante2.Location = new System.Drawing.Point(95, 0);
            this.lblUKProduktVariante2.Name = "lblUKProduktVariante2";
            this.lblUKProduktVariante2.Size = new System.Drawing.Size(104, 22);
            this.lblUKProduktVariante2.TabIndex = 33;
            this.lblUKProduktVariante2.Text = "Variante2";
            // 
            // lblVerwaltungUKP2
            // 
            this.lblVerwaltungUKP2.Location = new System.Drawing.Point(414, 0);
            this.lblVerwaltungUKP2.Name = "lblVerwaltungUKP2";
            this.lblVerwaltungUKP2.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungUKP2.TabIndex = 61;
            this.lblVerwaltungUKP2.Text = "vom Beitrag";
            // 
            // lblAbschlussUKP2
            // 
            this.lblAbschlussUKP2.Location = new System.Drawing.Point(605, 0);
            this.lblAbschlussUKP2.Name = "lblAbschlussUKP2";
        }
    }
}
