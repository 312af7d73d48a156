namespace DrateMex.CustomControls.INVEST
{
    partial class ctrlAnlegertypBestimmen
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
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            this.grpAnlegertyp = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblAuswahlAnlegertyp = new Infragistics.Win.Misc.UltraLabel();
            this.btnAnlegertypAnpassen = new Infragistics.Win.Misc.UltraButton();
            this.lblAnlegertyp = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnlegertyp)).BeginInit();
            this.grpAnlegertyp.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpAnlegertyp
            // 
            this.grpAnlegertyp.Controls.Add(this.lblAuswahlAnlegertyp);
            this.grpAnlegertyp.Controls.Add(this.btnAnlegertypAnpassen);
            this.grpAnlegertyp.Controls.Add(this.lblAnlegertyp);
            this.grpAnlegertyp.Location = new System.Drawing.Point(0, 0);
            this.grpAnlegertyp.Name = "grpAnlegertyp";
            this.grpAnlegertyp.Size = new System.Drawing.Size(791, 71);
            this.grpAnlegertyp.TabIndex = 11;
            this.grpAnlegertyp.Text = "Anlegertyp";
            // 
            // lblAuswahlAnlegertyp
            // 
            this.lblAuswahlAnlegertyp.Location = new System.Drawing.Point(239, 43);
            this.lblAuswahlAnlegertyp.Name = "lblAuswahlAnlegertyp";
            this.lblAuswahlAnlegertyp.Size = new System.Drawing.Size(541, 22);
            this.lblAuswahlAnlegertyp.TabIndex = 45;
            this.lblAuswahlAnlegertyp.Text = "Sie haben sich persönlich als XXXX Anlegertyp eingestuft.";
            // 
            // btnAnlegertypAnpassen
            // 
            appearance22.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAnlegertypAnpassen.Appearance = appearance22;
            this.btnAnlegertypAnpassen.BackColorInternal = System.Drawing.Color.White;
            this.btnAnlegertypAnpassen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnAnlegertypAnpassen.ForeColor = System.Drawing.Color.Black;
            this.btnAnlegertypAnpassen.Location = new System.Drawing.Point(6, 40);
            this.btnAnlegertypAnpassen.Margin = new System.Windows.Forms.Padding(0);
            this.btnAnlegertypAnpassen.Name = "btnAnlegertypAnpassen";
            this.btnAnlegertypAnpassen.Size = new System.Drawing.Size(227, 25);
            this.btnAnlegertypAnpassen.TabIndex = 44;
            this.btnAnlegertypAnpassen.Tag = "buttonDefault";
            this.btnAnlegertypAnpassen.Text = "Abweichenden Anlegertyp bestimmen";
            this.btnAnlegertypAnpassen.Click += new System.EventHandler(this.btnAnlegertypAnpassen_Click);
            // 
            // lblAnlegertyp
            // 
            this.lblAnlegertyp.Location = new System.Drawing.Point(6, 18);
            this.lblAnlegertyp.Name = "lblAnlegertyp";
            this.lblAnlegertyp.Size = new System.Drawing.Size(776, 15);
            this.lblAnlegertyp.TabIndex = 10;
            this.lblAnlegertyp.Text = "Bestimmung der Anlegermentalität wählen Sie bitte ein Produkt und geben an, wer d" +
                "ie Anlageentscheidung treffen soll. ";
            // 
            // ctrlAnlegertypBestimmen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpAnlegertyp);
            this.Name = "ctrlAnlegertypBestimmen";
            this.Size = new System.Drawing.Size(791, 76);
            ((System.ComponentModel.ISupportInitialize)(this.grpAnlegertyp)).EndInit();
            this.grpAnlegertyp.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpAnlegertyp;
        private Infragistics.Win.Misc.UltraButton btnAnlegertypAnpassen;
        private Infragistics.Win.Misc.UltraLabel lblAnlegertyp;
        private Infragistics.Win.Misc.UltraLabel lblAuswahlAnlegertyp;
    }
}
