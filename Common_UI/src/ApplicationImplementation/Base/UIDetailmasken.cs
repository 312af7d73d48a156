/*
 * Base dialog for detail forms, providing a header panel with a title, an OK button and an
 * Abbrechen button. Abbrechen is the CancelButton with DialogResult.Cancel, so Esc closes the
 * dialog. The constructor loads the button images and applies the visual style only when an
 * application context exists. Load then replaces the window text with the application name and
 * applies the style again. Derived forms get a lazily cached Kunde, Enter-key focus advancing via
 * registerKeyEventHandler, F1 help keyed by type name, and a modal info box.
 */
using System;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Core.ApplicationContext;
using Common_Base_Calc.Types.Enums;


namespace Common_UI.ApplicationImplementation.Base
{
    public class UIDetailmasken : System.Windows.Forms.Form
    {
        /// <summary>
        /// Set by the mode constructor or the DialogMode property; the base class stores it but
        /// does not read it.
        /// </summary>
        protected UIDialogMode mDialogMode;
        /// <summary>
        /// Cache behind the Kunde property; internal, so other code in the assembly can preset it.
        /// </summary>
        internal Common_Core.Model.Kundendaten.Kunde mKunde;
        private System.ComponentModel.IContainer components = null;
        public Infragistics.Win.Misc.UltraPanel pnlHeader;
        public Infragistics.Win.Misc.UltraLabel lblTitel;
        public Infragistics.Win.Misc.UltraButton btnAbbrechen;
        public Infragistics.Win.Misc.UltraButton btnOk;

        /// <summary>
        /// UIDetailmasken stellt eine Guppe von Attributen und Methoden zur Redefinition eines Zielkunden zur Verfügung
        /// </summary>
        public UIDetailmasken()
        {
            InitializeComponent();
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                btnOk.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("OK.png");
                btnAbbrechen.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Abbrechen.png");
                setVisualStyle();
            }
        }
     
        /// <summary>
        /// Chains to the default constructor so controls, images and style are in place before the
        /// mode is stored.
        /// </summary>
        public UIDetailmasken(UIDialogMode dialogMode) : this()
        {
            this.mDialogMode = dialogMode;
        }

        /// <summary>
        /// Propertie DialogMode: Zugriff auf mDialogMode
        /// </summary>
        public UIDialogMode DialogMode
        {
            get { return mDialogMode; }
            set { mDialogMode = value; }
        }
      
        /// <summary>
        /// Propertie Kunde: Zugriff auf mKunde
        /// </summary>
        protected Common_Core.Model.Kundendaten.Kunde Kunde
        {
            get
            {
                // Fetched from the application context on first access and reused afterwards; a
                // null result is requested again on the next access.
                if (this.mKunde == null)
                {
                    this.mKunde = ((IAppContextData)Common_Base.Application.AppContextProvider.getApplicationContext()).getKunde();                        
                }
                return this.mKunde;
            }
        }   
        
        /// <summary>
        /// Returns early in the designer or without a context. Because the constructor calls this
        /// virtual method, an override runs before the derived constructor body.
        /// </summary>
        public virtual void setVisualStyle()
        {
            if (this.DesignMode) return;
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) return;
            IUIStyle uiStyle = ConfigManager.getInstance().getVisualStyle();
            Common_UI.VisualStyle.LaufzeitDesign.designControls(this, uiStyle);
        }
      
        private void UIDetailmasken_Load(object sender, EventArgs e)
        {
            if (this.DesignMode) return;
            // Overwrites any Text set by a derived form's InitializeComponent, such as the one in
            // AllgemeingueltigeEinstellungen.
            Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
            setVisualStyle();
            Refresh();
        }

        private void UIDetailmasken_Resize(object sender, EventArgs e)
        {
            this.Refresh();
        }

        private void UIDetailmasken_HelpRequested(object sender, HelpEventArgs hlpevent)
        {
            // Uses the runtime type's full name, so each derived dialog opens its own help topic.
            Common_UI.Util.Hilfe.showHelp(null, GetType().ToString());
        }

        /// <summary>
        /// Registiert alle relevanten Controls für den KeyDown Event
        /// </summary>
        /// <param name="c">das zu regisitrierende Control</param>
        public virtual void registerKeyEventHandler(Control c)
        {
            // First pass hooks the listed editor types among the direct children; the second pass
            // recurses into every child, so editors inside panels and tab pages are reached. Each
            // call adds another subscription.
            foreach (Control cControl in c.Controls)
            {
                if (cControl is RichTextBox || cControl is Infragistics.Win.UltraWinEditors.UltraTextEditor ||
                        cControl is Infragistics.Win.UltraWinEditors.UltraCurrencyEditor || 
                        cControl is Infragistics.Win.UltraWinEditors.UltraNumericEditor ||
                        cControl is Infragistics.Win.UltraWinEditors.UltraDateTimeEditor ||
                        cControl is Infragistics.Win.UltraWinEditors.UltraComboEditor || 
                        cControl is Infragistics.Win.UltraWinEditors.UltraCheckEditor ||
                        cControl is RadioButton)
                {
                   cControl.KeyDown += new KeyEventHandler(selectNextControlOn_KeyDown);
                }  
            }
            foreach (Control sControl in c.Controls)
            {
                registerKeyEventHandler(sControl);
            }
        }
        
        /// <summary>
        /// Behandelt KeyDown/ Enter Event
        /// </summary>
        /// <param name="sender"> Sender des Events</param>
        /// <param name="e"> der Event </param>
        protected void selectNextControlOn_KeyDown(object sender, KeyEventArgs e)
        {
            // Only Return is handled; other keys pass through to the control.
            if (e.KeyCode != Keys.Return) return;
            Control senderControl = (Control)sender;
            // Marking the event handled keeps the editor from processing Enter itself, such as
            // inserting a line break in a RichTextBox.
            e.Handled = true;
            // Moves forward to the next tab stop, including nested controls, and wraps around
            // after the last one.
            SelectNextControl(senderControl, true, true, true, true);
        }
        
        /// <summary>
        /// zeigt eine Infobox
        /// </summary>
        /// <param name="identifier">Text mit separator der anszeigenen info </param>
        /// <param name="label">Titel der Infobox</param>
        /// <param name="windowLabel">Box Headertext</param>
        protected virtual void openInfoBox(string identifier, string label, string windowLabel)
        {
            Common_UI.ApplicationFrames.HTMLInfoBox infobox = new  Common_UI.ApplicationFrames.HTMLInfoBox(identifier, label, windowLabel);
            // Modal, so the calling form waits until the info box is closed.
            infobox.ShowDialog();
        }

        /// <summary>
        /// Propertie Titel: Text der Kopfzeile
        /// </summary>
        public string Titel
        {
            get { return lblTitel.Text; }
            set { lblTitel.Text = value; }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Designer layout: the base wires no Click handler and no DialogResult on btnOk, so
        /// derived forms attach their own OK logic.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(UIDetailmasken));
            this.pnlHeader = new Infragistics.Win.Misc.UltraPanel();
            this.lblTitel = new Infragistics.Win.Misc.UltraLabel();
            this.btnOk = new Infragistics.Win.Misc.UltraButton();
            this.btnAbbrechen = new Infragistics.Win.Misc.UltraButton();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.pnlHeader.BackColor = System.Drawing.Color.FromArgb(25, 96, 138);
            this.pnlHeader.ClientArea.Controls.Add(this.lblTitel);
            this.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlHeader.Location = new System.Drawing.Point(0, 0);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Padding = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.pnlHeader.Size = new System.Drawing.Size(520, 32);
            this.pnlHeader.TabIndex = 3;
            this.pnlHeader.Tag = "dekoPanel2";
            // 
            // lblTitel
            // 
            this.lblTitel.AutoSize = true;
            this.lblTitel.BackColor = System.Drawing.Color.Transparent;
            this.lblTitel.ForeColor = System.Drawing.Color.White;
            this.lblTitel.Location = new System.Drawing.Point(0, 7);
            this.lblTitel.Name = "lblTitel";
            this.lblTitel.Size = new System.Drawing.Size(73, 13);
            this.lblTitel.TabIndex = 31;
            this.lblTitel.Tag = "headerText1";
            this.lblTitel.Text = "Detailauswahl";
            // 
            // btnOk
            // 
            this.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnOk.BackColor = System.Drawing.Color.White;
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnOk.ForeColor = System.Drawing.Color.Black;
            this.btnOk.Location = new System.Drawing.Point(150, 277);
            this.btnOk.Name = "btnOk";
            this.btnOk.Size = new System.Drawing.Size(98, 25);
            this.btnOk.TabIndex = 30;
            this.btnOk.Tag = "buttonDefault";
            this.btnOk.Text = "OK";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnAbbrechen.BackColor = System.Drawing.Color.White;
            this.btnAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnAbbrechen.ForeColor = System.Drawing.Color.Black;
            this.btnAbbrechen.Location = new System.Drawing.Point(276, 277);
            this.btnAbbrechen.Name = "btnAbbrechen";
            this.btnAbbrechen.Size = new System.Drawing.Size(98, 25);
            this.btnAbbrechen.TabIndex = 31;
            this.btnAbbrechen.Tag = "buttonDefault";
            this.btnAbbrechen.Text = "Abbrechen";
            // 
            // UIDetailmasken
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.CancelButton = this.btnAbbrechen;
            this.ClientSize = new System.Drawing.Size(520, 306);
            this.Controls.Add(this.btnOk);
            this.Controls.Add(this.btnAbbrechen);
            this.Controls.Add(this.pnlHeader);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "UIDetailmasken";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Load += new System.EventHandler(this.UIDetailmasken_Load);
            this.HelpRequested += new System.Windows.Forms.HelpEventHandler(this.UIDetailmasken_HelpRequested);
            this.Resize += new System.EventHandler(this.UIDetailmasken_Resize);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
