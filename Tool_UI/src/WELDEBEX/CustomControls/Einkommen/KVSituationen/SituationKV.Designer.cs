using Tool_Core.KVNR.Types.Enums;
namespace Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen
{
    partial class SituationKV
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblStatusKV = new Infragistics.Win.Misc.UltraLabel();
            this.cbStatusKV = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.situationPKV1 = new Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen.SituationPKV();
            this.situationGKV1 = new Tool_UI.WELDEBEX.CustomControls.Einkommen.KVSituationen.SituationGKV();
            this.SuspendLayout();
            // 
            // lblStatusKV
            // 
            this.lblStatusKV.Location = new System.Drawing.Point(0, 0);
            this.lblStatusKV.Name = "lblStatusKV";
            this.lblStatusKV.Size = new System.Drawing.Size(188, 23);
            this.lblStatusKV.TabIndex = 10;
            this.lblStatusKV.Text = "Status Krankenversicherung";
            // 
            // cbStatusKV
            // 
            this.cbStatusKV.DisplayMember = "Value";
            this.cbStatusKV.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbStatusKV.DropDownListWidth = 250;
            this.cbStatusKV.Location = new System.Drawing.Point(229, 2);
            this.cbStatusKV.Name = "cbStatusKV";
            this.cbStatusKV.Size = new System.Drawing.Size(153, 21);
            this.cbStatusKV.TabIndex = 11;
            this.cbStatusKV.ValueMember = "Key";
            this.cbStatusKV.ValueChanged += new System.EventHandler(this.cbStatusKV_SelectedValueChanged);
            // 
            // situationPKV1
            // 
            this.situationPKV1.Location = new System.Drawing.Point(0, 31);
            this.situationPKV1.Name = "situationPKV1";
            this.situationPKV1.Size = new System.Drawing.Size(385, 131);
            this.situationPKV1.TabIndex = 12;
            // 
            // situationGKV1
            // 
            this.situationGKV1.Location = new System.Drawing.Point(0, 31);
            this.situationGKV1.Name = "situationGKV1";
            this.situationGKV1.Size = new System.Drawing.Size(385, 65);
            this.situationGKV1.TabIndex = 13;
            // 
            // SituationKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.situationGKV1);
            this.Controls.Add(this.situationPKV1);
            this.Controls.Add(this.lblStatusKV);
            this.Controls.Add(this.cbStatusKV);
            this.Name = "SituationKV";
            this.Size = new System.Drawing.Size(385, 172);
            this.ResumeLayout(false);

        }

        #endregion

        protected Infragistics.Win.Misc.UltraLabel lblStatusKV;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbStatusKV;
        private SituationPKV situationPKV1;
        private SituationGKV situationGKV1;
    }
}
