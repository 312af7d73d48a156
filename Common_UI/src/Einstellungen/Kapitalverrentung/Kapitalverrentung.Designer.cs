namespace Common_UI.Einstellungen.Kapitalverrentung
{
    public partial class Kapitalverrentung
    {

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        internal Infragistics.Win.Misc.UltraLabel Label56;
        internal Common_UI.Components.Input.PercentageInput AnteilA1;
        internal Infragistics.Win.Misc.UltraLabel Label55;
        internal Infragistics.Win.Misc.UltraLabel Label46;
        internal System.Windows.Forms.RadioButton rdA2;
        internal System.Windows.Forms.RadioButton rdA1;
        internal System.Windows.Forms.RadioButton rdA3;
        internal Infragistics.Win.Misc.UltraGroupBox grA;
        internal Infragistics.Win.Misc.UltraLabel Label42;

        private void InitializeComponent()
        {
            this.Label56 = new Infragistics.Win.Misc.UltraLabel();
            this.AnteilA1 = new Common_UI.Components.Input.PercentageInput();
            this.Label55 = new Infragistics.Win.Misc.UltraLabel();
            this.Label46 = new Infragistics.Win.Misc.UltraLabel();
            this.rdA2 = new System.Windows.Forms.RadioButton();
            this.rdA1 = new System.Windows.Forms.RadioButton();
            this.rdA3 = new System.Windows.Forms.RadioButton();
            this.grA = new Infragistics.Win.Misc.UltraGroupBox();
            this.Label42 = new Infragistics.Win.Misc.UltraLabel();
            this.grA.SuspendLayout();
            this.SuspendLayout();
            // 
            // Label56
            // 
            this.Label56.Location = new System.Drawing.Point(50, 192);
            this.Label56.Name = "Label56";
            this.Label56.Size = new System.Drawing.Size(420, 20);
            this.Label56.TabIndex = 258;
            this.Label56.Text = "Der Rest des Kapitals wird mit Alternative 2 verrentet.";
            // 
            // AnteilA1
            // 
            this.AnteilA1.Location = new System.Drawing.Point(200, 170);
            this.AnteilA1.Name = "AnteilA1";
            this.AnteilA1.Size = new System.Drawing.Size(80, 22);
            this.AnteilA1.TabIndex = 1;
            this.AnteilA1.Tag = null;
            // 
            // Label55
            // 
            this.Label55.Location = new System.Drawing.Point(50, 170);
            this.Label55.Name = "Label55";
            this.Label55.Size = new System.Drawing.Size(150, 20);
            this.Label55.TabIndex = 5;
            this.Label55.Text = "Prozentsatz für Alternative 1:";
            // 
            // Label46
            // 
            this.Label46.Location = new System.Drawing.Point(50, 110);
            this.Label46.Name = "Label46";
            this.Label46.Size = new System.Drawing.Size(420, 37);
            this.Label46.TabIndex = 4;
            this.Label46.Text = "Das Kapital wird aufgezehrt, es wird vollständig in eine sofortbeginnende private Rentenversicherung investiert.";
            // 
            // rdA2
            // 
            this.rdA2.Checked = true;
            this.rdA2.Location = new System.Drawing.Point(30, 90);
            this.rdA2.Name = "rdA2";
            this.rdA2.Size = new System.Drawing.Size(360, 20);
            this.rdA2.TabIndex = 0;
            this.rdA2.TabStop = true;
            this.rdA2.Text = "Alternative 2: Mit Kapitalverzehr";
            // 
            // rdA1
            // 
            this.rdA1.Location = new System.Drawing.Point(30, 30);
            this.rdA1.Name = "rdA1";
            this.rdA1.Size = new System.Drawing.Size(360, 20);
            this.rdA1.TabIndex = 3;
            this.rdA1.Text = "Alternative 1: Ohne Kapitalverzehr";
            // 
            // rdA3
            // 
            this.rdA3.Location = new System.Drawing.Point(30, 150);
            this.rdA3.Name = "rdA3";
            this.rdA3.Size = new System.Drawing.Size(360, 20);
            this.rdA3.TabIndex = 4;
            this.rdA3.Text = "Alternative 3: Kombination aus 1 und 2";
            // 
            // grA
            // 
            this.grA.Controls.Add(this.Label56);
            this.grA.Controls.Add(this.AnteilA1);
            this.grA.Controls.Add(this.Label55);
            this.grA.Controls.Add(this.Label46);
            this.grA.Controls.Add(this.Label42);
            this.grA.Controls.Add(this.rdA3);
            this.grA.Controls.Add(this.rdA2);
            this.grA.Controls.Add(this.rdA1);
            this.grA.Location = new System.Drawing.Point(12, 12);
            this.grA.Name = "grA";
            this.grA.Size = new System.Drawing.Size(510, 240);
            this.grA.TabIndex = 2;
            this.grA.TabStop = false;
            this.grA.Text = "Art der Verrentung von Kapitalleistungen";
            // 
            // Label42
            // 
            this.Label42.Location = new System.Drawing.Point(50, 50);
            this.Label42.Name = "Label42";
            this.Label42.Size = new System.Drawing.Size(420, 37);
            this.Label42.TabIndex = 3;
            this.Label42.Text = "Das Kapital bleibt vollständig erhalten, es wird festverzinslich angelegt mit jährlicher Auszahlung der Zinsen.";
            // 
            // Kapitalverrentung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grA);
            this.Name = "Kapitalverrentung";
            this.Size = new System.Drawing.Size(528, 263);
            this.grA.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
