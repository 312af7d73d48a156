/*
 * A screen that holds one ctrlBeraterdaten inside a group box. On each data update it runs
 * validation and then passes itself to that control's setData. The constructor builds the layout
 * first and adds visual style and key handling only when an application context exists.
 */
using Common_UI.ApplicationImplementation.Base;
using DrateMex.TORRAREL.CustomControls;

using Common_Base.Application;

namespace DrateMex.TORRAREL.ApplicationControls
{
    public class BeraterdatenTORRAREL : UIBasis
    {
        #region Constructor

        public BeraterdatenTORRAREL()
        {
            InitializeComponent();
            // Without an application context the constructor stops here, so the control keeps its
            // layout but gets no visual style and no key event handlers.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            setVisualStyle();
            registerKeyEventHandler(this);
        }

        #endregion

        #region Methods

        public override void DataUpdated()
        {
            // Validation runs before the child control is refilled, and the false flag is passed
            // to setData unchanged.
            checkValidation();
            ctrlBeraterdaten1.setData(this, false);
        }

        #endregion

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

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpBeraterdaten = new Infragistics.Win.Misc.UltraGroupBox();
            this.ctrlBeraterdaten1 = new DrateMex.TORRAREL.CustomControls.ctrlBeraterdaten();
            this.grpBeraterdaten.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpBeraterdaten
            // 
            this.grpBeraterdaten.Controls.Add(this.ctrlBeraterdaten1);
            this.grpBeraterdaten.Location = new System.Drawing.Point(15, 12);
            this.grpBeraterdaten.Name = "grpBeraterdaten";
            this.grpBeraterdaten.Size = new System.Drawing.Size(453, 373);
            this.grpBeraterdaten.TabIndex = 39;
            this.grpBeraterdaten.TabStop = false;
            this.grpBeraterdaten.Text = "Beraterdaten";
            // 
            // ctrlBeraterdaten1
            // 
            this.ctrlBeraterdaten1.Location = new System.Drawing.Point(10, 18);
            this.ctrlBeraterdaten1.Name = "ctrlBeraterdaten1";
            this.ctrlBeraterdaten1.Size = new System.Drawing.Size(429, 348);
            this.ctrlBeraterdaten1.TabIndex = 0;
            // 
            // BeraterdatenTORRAREL
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpBeraterdaten);
            this.Name = "BeraterdatenTORRAREL";
            this.Size = new System.Drawing.Size(838, 574);
            this.grpBeraterdaten.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
        private Infragistics.Win.Misc.UltraGroupBox grpBeraterdaten;
        private ctrlBeraterdaten ctrlBeraterdaten1;
    }
}
