/*
 * Dialog for two print options in the user's custom settings: the graphics colour and the
 * cover-page variant. Each option is an enum offered in a combo bound to enum/text pairs, and each
 * selection is written straight into the shared settings object. OK saves that object, and Cancel
 * puts back the two values read when the dialog was built. The old values must be read before
 * fillGUI runs, because setting a combo's Value writes back to the settings.
 */
using System;
using System.Windows.Forms;
using Common_Base.Enums;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig.Util;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Config;
using Common_Core.UserConfig;

namespace Common_UI.ApplicationFrames {
    public class Druckoptionen : UIDetailmasken {

        /// <summary>
        /// The settings object is global and the combos change it live, so these hold the values
        /// from dialog start for the cancel path.
        /// </summary>
        private readonly GraphicsColor mOldGrafikfarbe;
        private readonly DeckblattVariante mOldDeckblatt;
       
        #region Members

        private System.ComponentModel.IContainer components;
        public Infragistics.Win.Misc.UltraGroupBox grpDruckoptionen;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbDeckblatt;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbDruckGrafiken;
        public Infragistics.Win.Misc.UltraLabel label2;
        public Infragistics.Win.Misc.UltraLabel label1;
        /// <summary>
        /// Lists of enum/text pairs for the two combos; InitializeComponent sets their item type to
        /// KeyValuePairJN&lt;Enum, string&gt;.
        /// </summary>
        private BindingSource bindingDeckblatt;
        private BindingSource bindingGrafik;

        #endregion

        #region Constructor

        public Druckoptionen() {
            InitializeComponent();
            registerKeyEventHandler(this);
            // The old values are read before the combos are filled, because setting the combo
            // values in fillGUI raises ValueChanged, which writes back to the settings.
            mOldDeckblatt = UserConfigManager.getInstance().getCustomSettings().getDeckblatt();
            mOldGrafikfarbe = UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe();
            // Both lists are filled before fillGUI, so the enum assigned to a combo's Value can
            // match a Key in its bound list.
            foreach (KeyValuePairJN<Enum, string> deckblatt in EnumTextPairProvider.getAvailableEnumsWithText(typeof(DeckblattVariante))) {
                bindingDeckblatt.Add(deckblatt);
            }
            foreach (KeyValuePairJN<Enum, string> grafikfarbe in EnumTextPairProvider.getAvailableEnumsWithText(typeof(GraphicsColor))) {
                bindingGrafik.Add(grafikfarbe);
            }
            fillGUI();
        }

        #endregion

        #region Methods

        private void fillGUI() {
            cbDeckblatt.Value = UserConfigManager.getInstance().getCustomSettings().getDeckblatt();
            cbDruckGrafiken.Value = UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe();
            // When the cover-page combo is hidden, the stored cover-page setting stays as loaded
            // and is not edited through this dialog.
            cbDeckblatt.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowLogoInDruckOptionen();
            // The label takes the same flag as the cover-page combo, so the two are shown or
            // hidden together.
            label2.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowLogoInDruckOptionen();
        }

        #endregion
        
        #region Button-Events

        private void btnOk_Click(object sender, EventArgs e) {
            DialogResult = DialogResult.OK;
            // Saving persists whatever the combo handlers have already written into the shared
            // settings object.
            CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e) {
            DialogResult = DialogResult.Cancel;
            // Only the Cancel button restores the old values; closing the window another way
            // leaves the live edits in memory without saving them.
            UserConfigManager.getInstance().getCustomSettings().setDeckblatt(mOldDeckblatt);
            UserConfigManager.getInstance().getCustomSettings().setGrafikfarbe(mOldGrafikfarbe);
            Close();
        }

        /// <summary>
        /// Wired to ValueChanged, so every selection changes the shared settings immediately,
        /// before OK; a Value that is no GraphicsColor (typed text, an empty combo) is ignored.
        /// </summary>
        private void cbDruckGrafiken_SelectedIndexChanged(object sender, EventArgs e) {
            if (cbDruckGrafiken.Value is GraphicsColor) {
                UserConfigManager.getInstance().getCustomSettings().setGrafikfarbe((GraphicsColor)cbDruckGrafiken.Value);
            }
        }

        /// <summary>
        /// Same rule as the graphics handler: a DeckblattVariante value goes into the shared
        /// settings at once, and any other Value, such as typed text, is skipped.
        /// </summary>
        private void cbDeckblatt_SelectedIndexChanged(object sender, EventArgs e) {
            if (cbDeckblatt.Value is DeckblattVariante) {
                UserConfigManager.getInstance().getCustomSettings().setDeckblatt((DeckblattVariante)cbDeckblatt.Value);
            }
        }

        #endregion
        
        #region Dispose-Methodik Designer
        /// <summary>
        /// The designer container owns both binding sources, because they were created with it in
        /// InitializeComponent, so disposing it releases them.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region Vom Windows Form-Designer generierter Code
        /// <summary>
        /// Both combos show the pair's Value text but report its Key, the enum, as Value, which is
        /// the type the handlers test for. The DropDown style allows free text, which is why the
        /// handlers check that type. The header, title and buttons are inherited and are only
        /// resized, placed and wired here.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.grpDruckoptionen = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbDeckblatt = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbDruckGrafiken = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.bindingGrafik = new System.Windows.Forms.BindingSource(this.components);
            this.bindingDeckblatt = new System.Windows.Forms.BindingSource(this.components);
            this.pnlHeader.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingGrafik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingDeckblatt)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(374, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(77, 13);
            this.lblTitel.Text = "Druckoptionen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int) (((byte) (127)))), ((int) (((byte) (157)))), ((int) (((byte) (185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(203, 200);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int) (((byte) (127)))), ((int) (((byte) (157)))), ((int) (((byte) (185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int) (((byte) (200)))), ((int) (((byte) (214)))), ((int) (((byte) (225)))));
            this.btnOk.Location = new System.Drawing.Point(77, 200);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // grpDruckoptionen
            // 
            this.grpDruckoptionen.Controls.Add(this.cbDeckblatt);
            this.grpDruckoptionen.Controls.Add(this.cbDruckGrafiken);
            this.grpDruckoptionen.Controls.Add(this.label2);
            this.grpDruckoptionen.Controls.Add(this.label1);
            this.grpDruckoptionen.Location = new System.Drawing.Point(12, 38);
            this.grpDruckoptionen.Name = "grpDruckoptionen";
            this.grpDruckoptionen.Size = new System.Drawing.Size(349, 154);
            this.grpDruckoptionen.TabIndex = 32;
            this.grpDruckoptionen.TabStop = false;
            this.grpDruckoptionen.Text = "Druckoptionen";
            // 
            // cbDeckblatt
            // 
            this.cbDeckblatt.DataSource = this.bindingDeckblatt;
            this.cbDeckblatt.DisplayMember = "Value";
            this.cbDeckblatt.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbDeckblatt.Location = new System.Drawing.Point(129, 100);
            this.cbDeckblatt.Name = "cbDeckblatt";
            this.cbDeckblatt.Size = new System.Drawing.Size(200, 21);
            this.cbDeckblatt.TabIndex = 4;
            this.cbDeckblatt.ValueMember = "Key";
            this.cbDeckblatt.ValueChanged += new System.EventHandler(this.cbDeckblatt_SelectedIndexChanged);
            // 
            // cbDruckGrafiken
            // 
            this.cbDruckGrafiken.DataSource = this.bindingGrafik;
            this.cbDruckGrafiken.DisplayMember = "Value";
            this.cbDruckGrafiken.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbDruckGrafiken.Location = new System.Drawing.Point(129, 30);
            this.cbDruckGrafiken.Name = "cbDruckGrafiken";
            this.cbDruckGrafiken.Size = new System.Drawing.Size(200, 21);
            this.cbDruckGrafiken.TabIndex = 3;
            this.cbDruckGrafiken.ValueMember = "Key";
            this.cbDruckGrafiken.ValueChanged += new System.EventHandler(this.cbDruckGrafiken_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(19, 100);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(97, 23);
            this.label2.TabIndex = 2;
            this.label2.Text = "Deckblatt";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(19, 30);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(97, 23);
            this.label1.TabIndex = 0;
            this.label1.Text = "Druck Grafiken";
            // 
            // bindingGrafik
            // 
            this.bindingGrafik.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // bindingDeckblatt
            // 
            this.bindingDeckblatt.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // Druckoptionen
            // 
            this.ClientSize = new System.Drawing.Size(374, 232);
            this.Controls.Add(this.grpDruckoptionen);
            this.Name = "Druckoptionen";
            this.Titel = "Druckoptionen";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.grpDruckoptionen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingGrafik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingDeckblatt)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
