/*
 * Shows and edits two ombudsperson entries through two EingabeBerufstaetiger sub-controls.
 * Assigning a non-null Ombudsleute stores it, and fillGUI pushes its first and second person into
 * the sub-controls. At construction, a UI setting enables or disables every text and combo editor
 * at any depth inside the control. On Load, the country, GP and qualification panels are hidden,
 * as are the mandatory-field markers of the second entry.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Core.Model.Beraterdaten;
using Common_Base.Application;
using Common_Base.Config;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;


namespace Common_UI.Beraterdaten
{
    public class EingabeOmbudsLeute : UIBasisControl
    {
        private Ombudsleute mOmbudsleute;
        /// <summary>
        /// Set while fillGUI is assigning the sub-controls; it makes a nested call return at once.
        /// </summary>
        private bool updating;

        private IContainer components;
        private UltraLabel lblAngabenSchlichtungsverfahren;
        public EingabeBerufstaetiger eingabeBerufstaetiger1;
        public EingabeBerufstaetiger eingabeBerufstaetiger2;

        public EingabeOmbudsLeute()
        {
            InitializeComponent();
            if (AppContextProvider.getApplicationContext() != null)
            {
                setControlPropertys(this, ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterOmbusleuteEnabled());
            }

            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Walks the control tree depth-first: text and combo editors at any depth receive the
        /// flag, while other controls keep their state but still have their children visited.
        /// </summary>
        private void setControlPropertys(Control c, bool enabled)
        {
            foreach (Control ctrl in c.Controls)
            {
                if (ctrl is Infragistics.Win.UltraWinEditors.UltraTextEditor || ctrl is Infragistics.Win.UltraWinEditors.UltraComboEditor)
                {
                    ctrl.Enabled = enabled;
                }
                setControlPropertys(ctrl, enabled);
            }
        }

        /// <summary>
        /// Gets or sets the ombudsleute.
        /// </summary>
        /// <value>The ombudsleute.</value>
        public Ombudsleute Ombudsleute
        {
            get { return mOmbudsleute; }
            set
            {
                // A null assignment is ignored, and the previous object and displayed values stay.
                if (value == null)
                {
                    return;
                }

                mOmbudsleute = value;
                fillGUI();
            }
        }

        /// <summary>
        /// Fill GUI Elements
        /// </summary>
        public override void fillGUI()
        {
            // A call that arrives while a fill is in progress returns without doing anything.
            if (updating)
            {
                return;
            }

            updating = true;

            eingabeBerufstaetiger1.Berufstaetiger = mOmbudsleute.getErsterOmbuds();
            eingabeBerufstaetiger2.Berufstaetiger = mOmbudsleute.getZweiterOmbuds();

            updating = false;
        }

        private void EingabeOmbudsLeute_Load(object sender, EventArgs e)
        {
            eingabeBerufstaetiger1.pnlLand.Visible = false;
            eingabeBerufstaetiger2.pnlLand.Visible = false;
            eingabeBerufstaetiger1.pnlGP.Visible = false;
            eingabeBerufstaetiger2.pnlGP.Visible = false;
            eingabeBerufstaetiger1.pnlAbschluss.Visible = false;
            // Only the first entry's street marker is hidden here; the second entry's markers,
            // including its street marker, are hidden in setPflichtfelderOmbudsmann2NotVisible.
            eingabeBerufstaetiger1.lblStrasseStern.Visible = false;  
            eingabeBerufstaetiger2.pnlAbschluss.Visible = false;

            this.ActiveControl = eingabeBerufstaetiger1.txtFirma;

            setPflichtfelderOmbudsmann2NotVisible();
        }

        /// <summary>
        /// Hides every required-field star and the required-input hint, on the second entry only;
        /// the first entry keeps its markers apart from the street star.
        /// </summary>
        private void setPflichtfelderOmbudsmann2NotVisible()
        {
            eingabeBerufstaetiger2.lblFirmaStern.Visible = false;
            eingabeBerufstaetiger2.lblVornameStern.Visible = false;
            eingabeBerufstaetiger2.lblNameStern.Visible = false;
            eingabeBerufstaetiger2.lblStrasseStern.Visible = false;
            eingabeBerufstaetiger2.lblPLZStern.Visible = false;
            eingabeBerufstaetiger2.lblPflichteingabeHinweis.Visible = false;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.lblAngabenSchlichtungsverfahren = new UltraLabel();
            this.eingabeBerufstaetiger2 = new EingabeBerufstaetiger();
            this.eingabeBerufstaetiger1 = new EingabeBerufstaetiger();
            this.SuspendLayout();

            // lblAngabenSchlichtungsverfahren
            this.lblAngabenSchlichtungsverfahren.AutoSize = true;
            this.lblAngabenSchlichtungsverfahren.Location = new Point(14, 457);
            this.lblAngabenSchlichtungsverfahren.Name = "lblAngabenSchlichtungsverfahren";
            this.lblAngabenSchlichtungsverfahren.Size = new Size(401, 26);
            this.lblAngabenSchlichtungsverfahren.TabIndex = 2;
            this.lblAngabenSchlichtungsverfahren.Tag = "transparent";
            this.lblAngabenSchlichtungsverfahren.Text = "Angaben für das Schlichtungsverfahren\r\nBitte Namen und Adresse der Person für das Schlichten von Streitigkeiten einfügen.";

            // eingabeBerufstaetiger2
            this.eingabeBerufstaetiger2.Berufstaetiger = null;
            this.eingabeBerufstaetiger2.Location = new Point(450, 0);
            this.eingabeBerufstaetiger2.Margin = new Padding(0);
            this.eingabeBerufstaetiger2.Name = "eingabeBerufstaetiger2";
            this.eingabeBerufstaetiger2.Padding = new Padding(15, 15, 15, 20);
            this.eingabeBerufstaetiger2.Size = new Size(457, 460);
            this.eingabeBerufstaetiger2.Style = null;
            this.eingabeBerufstaetiger2.TabIndex = 1;
            this.eingabeBerufstaetiger2.Tag = "transparent";
            this.eingabeBerufstaetiger2.TextGroupBox = "Ombudsmann 2";

            // eingabeBerufstaetiger1
            this.eingabeBerufstaetiger1.Berufstaetiger = null;
            this.eingabeBerufstaetiger1.Location = new Point(0, 0);
            this.eingabeBerufstaetiger1.Margin = new Padding(0);
            this.eingabeBerufstaetiger1.Name = "eingabeBerufstaetiger1";
            this.eingabeBerufstaetiger1.Padding = new Padding(15, 15, 15, 20);
            this.eingabeBerufstaetiger1.Size = new Size(457, 460);
            this.eingabeBerufstaetiger1.Style = null;
            this.eingabeBerufstaetiger1.TabIndex = 0;
            this.eingabeBerufstaetiger1.Tag = "transparent";
            this.eingabeBerufstaetiger1.TextGroupBox = "Ombudsmann 1";

            // EingabeOmbudsLeute
            this.AutoScaleMode = AutoScaleMode.None;
            this.BackColor = SystemColors.Control;
            this.Controls.Add(this.lblAngabenSchlichtungsverfahren);
            this.Controls.Add(this.eingabeBerufstaetiger2);
            this.Controls.Add(this.eingabeBerufstaetiger1);
            this.Name = "EingabeOmbudsLeute";
            this.Size = new Size(935, 483);
            this.Tag = "transparent";
            this.Load += new EventHandler(this.EingabeOmbudsLeute_Load);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
