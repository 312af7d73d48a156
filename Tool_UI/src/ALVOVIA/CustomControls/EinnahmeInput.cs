/*
 * A one-row control that shows a label and a currency field for one EinnahmeImAlter object. The
 * constructor that takes this object fills the label from getText and the field from getEinnahme.
 * It also docks the row at the top, so several rows stack. When the field is validated, the
 * handler writes the value back through setEinnahme and then raises DoTheUpdate so a parent can
 * react.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.UserConfig;
using Common_UI.CustomControls;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.ALVOVIA.Model.SzenarioDaten;

namespace Tool_UI.ALVOVIA.CustomControls
{
    public class EinnahmeInput : System.Windows.Forms.UserControl
    {

        private Common_UI.Components.Input.CurrencyInput naEinnahme;
        private System.Windows.Forms.Label label1;
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private EinnahmeImAlter einnahmeImAlter;


        public EinnahmeInput()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }

        /// <summary>
        /// Chains to this() so InitializeComponent runs first, and label1 and naEinnahme exist
        /// before they are filled from e.
        /// </summary>
        public EinnahmeInput(EinnahmeImAlter e)
            : this()
        {

            this.einnahmeImAlter = e;

            label1.Text = e.getText();
            naEinnahme.Value = e.getEinnahme();
            this.Dock = DockStyle.Top;
        }

        /// <summary>
        /// This handler is wired to the field's Validated event, so it runs when the user leaves
        /// the field. The model is updated before any DoTheUpdate listener is told.
        /// </summary>
        private void naEinnahme_ValueChanged(object sender, System.EventArgs e)
        {
            einnahmeImAlter.setEinnahme(naEinnahme.Value);
            if (this.DoTheUpdate != null)
            {
                this.DoTheUpdate(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// Carries no data; listeners read the new value from the EinnahmeImAlter object.
        /// </summary>
        public event EventHandler DoTheUpdate;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }



        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.naEinnahme = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.naEinnahme)).BeginInit();
            this.SuspendLayout();
            // 
            // naEinnahme
            // 
            this.naEinnahme.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naEinnahme.Appearance = appearance3;
            this.naEinnahme.AutoSize = false;
            this.naEinnahme.Location = new System.Drawing.Point(575, 1);
            this.naEinnahme.Name = "naEinnahme";
            this.naEinnahme.PromptChar = ' ';
            this.naEinnahme.Size = new System.Drawing.Size(96, 22);
            this.naEinnahme.TabIndex = 7;
            this.naEinnahme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naEinnahme.TabStop = false;
            this.naEinnahme.Validated += new System.EventHandler(this.naEinnahme_ValueChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 4);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(383, 23);
            this.label1.TabIndex = 8;
            this.label1.Text = "label1";
            // 
            // EinnahmeInput
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.label1);
            this.Controls.Add(this.naEinnahme);
            this.Name = "EinnahmeInput";
            this.Size = new System.Drawing.Size(674, 24);
            ((System.ComponentModel.ISupportInitialize)(this.naEinnahme)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion


    }
}
