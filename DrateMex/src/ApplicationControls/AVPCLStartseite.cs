/*
 * Serves as a start page with a side menu of labels, a content group box and a start picture panel
 * that covers the group box. Each menu click passes the label's text and a new content control to
 * AddContentControl. That method hides the start picture and swaps the content in. Buttons inside
 * the content control call back into button_Click, which uses the sender's Tag to choose between
 * starting the calculation software and raising requestChangeToModul with a looked-up module.
 * ResetStartseite brings the start picture back.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;


using Common_UI.Application.Interfaces;
using Common_UI.Delegates;
using Common_UI.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;

using Common_Base.Config;
using Common_Base.Config.Entities;
using Common_Base.Config.Entities.Types;

using Common_Core.Util;
using DrateMex.Properties;


namespace DrateMex.ApplicationControls
{
    public partial class AVPCLStartseite : UIBasis, IApplicationNavigation
    {
        #region Konstruktion + Init

        public AVPCLStartseite()
        {
            // Must run first, because ResetStartseite and the image assignments below use controls
            // created here.
            InitializeComponent();

            ResetStartseite();

            // Without an application context, the images stay empty and the title keeps the text
            // set in the designer.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                pbStartseite.Image = Common_Core.Util.ResourceHelper.getResourceImage("VorsogePl_Startseite.png");
                pictureBox3.Image = Common_Core.Util.ResourceHelper.getResourceImage("VALBEREL_Logo.png");

                lblTitel.Text = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getApplicationName();
                picEIQFM.Image = Common_Core.Util.ResourceHelper.getResourceImage("EI-QFM_Zertifikat_OBVARA_Netto.png");
            }
        }

        #endregion


        #region Anfangzustand

        /// <summary>
        /// Intentionally empty: the start page holds no data to refresh and uses no controller.
        /// </summary>
        public override void DataUpdated() { }

        public void registerController(IController controller) { }

        #endregion


        #region EventHandler und delegate

        public event RequestModulChange requestChangeToModul;

        /// <summary>
        /// Raises the event only when something has subscribed; with no subscriber, module buttons
        /// have no effect.
        /// </summary>
        private void doRequestChangeToModul(Object o, Boolean isUnternehmen)
        {
            if (this.requestChangeToModul != null)
            {
                requestChangeToModul(o, isUnternehmen);
            }
        }


        #endregion

        #region Sonstiges


        /// <summary>
        /// Eingabevalidation bisher nicht notwendig
        /// </summary>
        /// <returns>ValidationErgebnis Valide immer</returns>
        public override ValidationErgebnis validateControl()
        {
            return new ValidationErgebnis();
        }

        void button_Click(object sender, EventArgs e)
        {
           
            // Routing depends entirely on the sender's Tag, which must be a string. The cast and
            // the check below sit outside the try, so only the module lookup and the event
            // dispatch are caught.
            string tag = (string)(sender as Control).Tag;
            // This tag skips the module lookup and starts the calculation software directly.
            if (tag.Equals("Angebotssoftware"))
            {
                DrateMex.Application.AngebotssoftwareCL.StartAngebotssoftware();
                return;
            }

            try
            {
                // The same tag is used as the module key; if the lookup throws, the catch block
                // logs the error and shows a notice instead.
                ProgrammModul modul = ConfigManager.getInstance()
                    .getApplicationDefinition().getProgrammModul(tag);

                // Only the module tags "BAVAGFR" and "VALNENO" request the change flagged as company
                // pension; every other module is requested with false.
                if (tag == "BAVAGFR" || tag == "VALNENO")
                    doRequestChangeToModul(modul, true);
                else
                    doRequestChangeToModul(modul, false);
            }
            catch (Exception ex)
            {
                // Logs the full exception text, then shows a modal notice that the tool is not
                // integrated.
                Common_Base.Application.AppContextProvider.getApplicationContext().getLogger().error("Error AVPCLStartseite: " + ex.ToString());
                CustomMessageBox dlg = new CustomMessageBox("Dieses Tool ist noch nicht integriert", "Hinweis");
                dlg.ShowDialog();
            }

            
        }


        private void lnkBeratung_Click(object sender, EventArgs e)
        {
            this.AddContentControl(new UCBeratung(), (sender as UltraLabel).Text);
        }

        private void lnkAV_Click(object sender, EventArgs e)
        {
            this.AddContentControl(new UCAltersvorsorge(), (sender as UltraLabel).Text);
        }

        private void lnkRisiko_Click(object sender, EventArgs e)
        {
            this.AddContentControl(new UCRisiko(), (sender as UltraLabel).Text);
        }

        private void lnkEinmalanlagen_Click(object sender, EventArgs e)
        {
            this.AddContentControl(new UCEinmalanlagen(), (sender as UltraLabel).Text);
        }

        private void lnkAngebot_Click(object sender, EventArgs e)
        {
            this.AddContentControl(new UCAngebotsSoftware(), (sender as UltraLabel).Text);
        }

        private void lnkSupport_Click(object sender, EventArgs e)
        {
            this.AddContentControl(new UCSupport(), (sender as UltraLabel).Text);
        }

        /// <summary>
        /// Only one content control stays in grpMain at a time, because any previous one is cleared
        /// before the new one is added. Hiding pnlStartbild matters because it sits on top of
        /// grpMain (at 304,46 against 308,46) and would otherwise cover the new content.
        /// </summary>
        private void AddContentControl(UCStartseiteBase control, String headerText)
        {
            this.pnlStartbild.Visible = false;

            grpMain.Text = headerText;
            control.Dock = DockStyle.Fill;
            // Wires the content control's start buttons to button_Click so their Tags decide what
            // happens when they are clicked.
            control.setStartProgrammClick(new UCStartseiteBase.StartProgrammClickEventHandler(button_Click));
            this.grpMain.Controls.Clear();
            this.grpMain.Controls.Add(control);
        }


        private void pictureBox3_Click(object sender, EventArgs e)
        {
            ExternProzessStarter.openLink("http://www.versicherer.example");
        }


        
        /// <summary>
        /// Public so the host can return to the picture view; the last content control stays in
        /// grpMain underneath the picture.
        /// </summary>
        public void ResetStartseite()
        {
            this.pnlStartbild.Visible = true;
        }



        private void lnkbAVBeratung_Click(object sender, EventArgs e)
        {
            this.AddContentControl(new UCBavBeratung(), (sender as UltraLabel).Text);
        }

        private void picEIQFM_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoEIQFM", "EI-QFM zertifiziert", string.Empty);
        }
        

        #endregion

     
    }
}
