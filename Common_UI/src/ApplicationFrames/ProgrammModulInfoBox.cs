/*
 * A dialog built on HTMLInfoBox that shows a short info page for one program module and turns the
 * inherited cancel button into a start button. The constructors chain from the parameterless one,
 * with each overload adding the title, the window label and then the width. A checkbox mirrors the
 * user's per-module "show Kurzinfo" setting. Clicking start closes the dialog and, only if a
 * StartCommand handler is attached, saves the custom settings and raises the event with the module
 * as sender.
 */
using System.Windows.Forms;

namespace Common_UI.ApplicationFrames {
    using System;
    using System.ComponentModel;
    using System.Drawing;

    using Common_Base.Config.Entities.Types;

    using Common_Core.UserConfig;
    using Common_Core.UserConfig.Util;
    using Common_Core.Util;

    using Infragistics.Win.UltraWinEditors;

    public class ProgrammModulInfoBox : HTMLInfoBox {
        #region Fields

        private readonly ProgrammModul mProgrammModul;

        private IContainer components;

        private UltraCheckEditor chkShowInfo;

        #endregion

        #region Constructors and Destructors

        public ProgrammModulInfoBox()
            : base() {
            this.InitializeComponent();

            // In the designer, or when no application context exists yet, the constructor stops
            // after layout and does not load the button image.
            if (this.DesignMode || Common_Base.Application.AppContextProvider.getApplicationContext() == null) {
                return;
            }

            btnAbbrechen.Appearance.Image = ResourceHelper.getResourceImage("Starten.png");
        }

        public ProgrammModulInfoBox(ProgrammModul programmModul)
            : this() {
            this.webBrowser1.Width = 709;
            this.webBrowser1.Height = 441;

            this.mProgrammModul = programmModul;
            // The inherited identifier is "Info" followed by the module's program identifier.
            this.mIdentifier = "Info" + programmModul.getProgrammIdentifier();

            // Titles start out blank; the label overloads run after this constructor and fill them
            // in.
            this.Text = string.Empty;
            this.lblTitel.Text = string.Empty;

            // Setting Checked here may raise CheckedChanged, which writes the same value back to
            // the settings.
            this.chkShowInfo.Checked = UserConfigManager.getInstance().getCustomSettings().isShowKurzinfo(this.mProgrammModul.getProgrammIdentifier());
        }

        public ProgrammModulInfoBox(ProgrammModul programmModul, string label)
            : this(programmModul) {
            this.Text = label;
            this.lblTitel.Text = label;
        }

        public ProgrammModulInfoBox(ProgrammModul programmModul, string label, string windowLabel)
            : this(programmModul, label) {
            this.Text = windowLabel;
        }

        public ProgrammModulInfoBox(ProgrammModul programmModul, string label, string windowLabel, int width)
            : this(programmModul, label, windowLabel) {
            this.Width = width;
        }

        #endregion

        #region Public Events

        public event EventHandler StartCommand;

        #endregion

        #region Methods

        /// <summary>
        /// The dialog closes first. When no handler is subscribed, the method returns without
        /// saving the settings.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e) {
            this.Close();

            if (this.StartCommand == null) {
                return;
            }

            CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
            this.StartCommand(this.mProgrammModul, null);
        }

        private void chkShowInfo_CheckedChanged(object sender, EventArgs e) {
            // This only changes the in-memory settings for this module; this class saves them only
            // on the start path.
            UserConfigManager.getInstance().getCustomSettings().setShowKurzinfo(this.chkShowInfo.Checked, this.mProgrammModul.getProgrammIdentifier());
        }

        #endregion

        #region Methods

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">
        /// true if managed resources should be disposed; otherwise, false.
        /// </param>
        protected override void Dispose(bool disposing) {
            if (disposing && (this.components != null)) {
                this.components.Dispose();
            }

            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            this.chkShowInfo = new UltraCheckEditor();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new Size(716, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new Point(258, 473);
            this.btnAbbrechen.Text = "Starten";
            this.btnAbbrechen.Visible = true;
            this.btnAbbrechen.Click += new EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new Point(362, 473);
            // 
            // chkShowInfo
            // 
            this.chkShowInfo.AutoSize = true;
            this.chkShowInfo.Location = new Point(215, 504);
            this.chkShowInfo.Name = "chkShowInfo";
            this.chkShowInfo.Size = new Size(287, 17);
            this.chkShowInfo.TabIndex = 32;
            this.chkShowInfo.Text = "Kurzinfo zu diesem Beratungs-Tool nicht mehr anzeigen";
            this.chkShowInfo.CheckedChanged += new EventHandler(this.chkShowInfo_CheckedChanged);
            // 
            // ProgrammModulInfoBox
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(716, 526);
            this.Controls.Add(this.chkShowInfo);
            this.Name = "ProgrammModulInfoBox";
            this.Text = "ProgrammModulInfoBox";
            this.Controls.SetChildIndex(this.chkShowInfo, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
    }
}
