/*
 * Extends the new-customer presets dialog with an Arbeitskraftabsicherung tab. The constructor
 * builds the layout, applies styling and key handling, and, only when an application context
 * exists, adds the tab, loads its values from ArbeitskraftabsicherungEinstellungenProvider and
 * wires the handlers. Clicking Ok writes the control's values back through the same provider. A
 * tab change can open an info dialog, depending on a user setting.
 */
using System.Windows.Forms;
using DrateMex.Einstellungen.Arbeitskraftabsicherung;
using Common_Core.UserConfig;
using Infragistics.Win.UltraWinTabControl;
using EvnoTo.Provider;
using Common_UI.ApplicationFrames;

namespace DrateMex.ApplicationFrames
{
    public class VoreinstellungenNeuKundenCL : VoreinstellungenNeuKunden
    {
        #region Attributes

        private ArbeitskraftabsicherungEinstellungen arbeitskraftabsicherungEinstellungen1;

        #endregion
        #region Constructors
        /// <summary>
        /// Erstellt ein neues <see cref="VoreinstellungenNeuKundenCL"/>-Objekt.
        /// </summary>
        public VoreinstellungenNeuKundenCL()
        {
            InitializeComponent();

            this.setVisualStyle();
            this.registerKeyEventHandler(this); 

            // Without an application context, setup stops here, so the extra tab and both handlers
            // are never added.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            CustomInitializationCL();
        }


        #endregion
        #region Methods


        private void CustomInitializationCL()
        {
            // The handlers are attached here, so without an application context neither Ok-saving
            // nor the tab-change dialog is active.
            utabCtrlVoreinstellungen.SelectedTabChanged += new SelectedTabChangedEventHandler(utabCtrlVoreinstellungen_SelectedTabChanged);
            btnOk.Click += new System.EventHandler(this.btnOk_Click);


            UltraTab ute = utabCtrlVoreinstellungen.Tabs.Add("ultraTabArbeitskraftAbsicherung", "Arbeitskraftabsicherung");
            arbeitskraftabsicherungEinstellungen1 = new ArbeitskraftabsicherungEinstellungen();
            arbeitskraftabsicherungEinstellungen1.SetValues(ArbeitskraftabsicherungEinstellungenProvider.GetEinstellungenArbeitskraftabsicherung());
            arbeitskraftabsicherungEinstellungen1.Location = new System.Drawing.Point(0, 8);
            ute.TabPage.Controls.Add(arbeitskraftabsicherungEinstellungen1);
            // Selects the first tab again after the new tab is added; SelectedTabChanged is
            // already subscribed at this point.
            utabCtrlVoreinstellungen.Tabs[0].Selected = true;

        }

        #endregion
        #region Events
        /// <summary>
        /// Beim Klick auf "Ok" werden die Einstellungen zur Arbeitskraftabsicherung gespeichert.
        /// </summary>
        /// <param name="sender"><code lang="cs">btnOk</code>.</param>
        /// <param name="e">Parameter mit den Daten des Events.</param>
        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // This handler is only attached after CustomInitializationCL has created the settings
            // control, so the field is set whenever this runs.
            ArbeitskraftabsicherungEinstellungenProvider.SaveEinstellungenArbeitskraftabsicherung(arbeitskraftabsicherungEinstellungen1.GetValues());
            //Einstellungen abspeichern
        }

        private void utabCtrlVoreinstellungen_SelectedTabChanged(object sender, System.EventArgs e)
        {
            // While the user setting is on, the modal info dialog opens on every tab switch.
            if (UserConfigManager.getInstance().getCustomSettings().isShowHinweisRenditen())
            {
                var f = new InfoEinstellungen();
                f.ShowDialog();
            }            
        }
        #endregion
        #region GUI Code


        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {

            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlVoreinstellungen)).BeginInit();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // utabCtrlVoreinstellungen
            // 
            this.utabCtrlVoreinstellungen.TabPageMargins.ForceSerialization = true;
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            // 
            // VoreinstellungenNeuKundenCL
            // 
            this.ClientSize = new System.Drawing.Size(984, 617);
            this.Name = "VoreinstellungenNeuKundenCL";
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.utabCtrlVoreinstellungen, 0);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlVoreinstellungen)).EndInit();
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
