/*
 * Shows a tabbed dialog for editing the adviser data held by the user configuration. The
 * constructor fills a blank firm and branch from its arguments, and fillGUI then hands each input
 * control a clone of one part of that data, so edits made in the controls stay off the shared
 * object. btnOk_Click writes every edited part back, saves, and, when CheckPlichtdaten is set and
 * required fields are missing, asks whether to close anyway. Cancel only closes, dropping the
 * cloned edits.
 */
using System;
using System.Windows.Forms;

using Common_UI.Beraterdaten;

using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Util;

using Common_Base.Application;
using Common_Base.Config;

namespace Common_UI.ApplicationFrames
{
    public partial class BeraterDaten : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        #region Variable Definitions
        /// <summary>
        /// The shared object fetched from UserConfigManager and written back on OK; it is assigned
        /// only when an application context exists.
        /// </summary>
        protected readonly Common_Core.Model.Beraterdaten.Beraterdaten mBeraterdaten;
        #endregion

        #region Constructor

        /// <summary>
        /// Passes empty strings, so the blank-field defaults below leave firm and branch blank.
        /// </summary>
        public BeraterDaten()
            : this(String.Empty, String.Empty)
        {
        }

        /// <summary>
        /// Defaults to true, so OK checks required fields unless a caller turns this off.
        /// </summary>
        private bool mCheckPlichtdaten = true;

        public BeraterDaten(String Firma, String Filiale)
        {
            InitializeComponent();

            // Without an application context, loading and fillGUI are skipped and the controls
            // keep the designer's null values, while styling and key handling still run.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                mBeraterdaten = UserConfigManager.getInstance().getBeraterdaten();
                // Only blank values are replaced, and they are written straight into the shared
                // object before any cloning, so they stay even if the dialog is cancelled.
                if (mBeraterdaten.getBerater().getFirma() == String.Empty)
                {
                    mBeraterdaten.getBerater().setFirma(Firma);
                }
                if (mBeraterdaten.getBerater().getFiliale() == String.Empty)
                {
                    mBeraterdaten.getBerater().setFiliale(Filiale);
                }

                // The tab is looked up by the page's Name, which equals the tab key
                // "utabBeiteiligungen" set in the designer.
                utabControlBeraterdaten.Tabs[this.utabBeiteiligungen.Name].Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterTabBeiteiligungen();

                fillGUI();
            }

            setVisualStyle();

            this.registerKeyEventHandler(this);
        }

        public bool CheckPlichtdaten
        {
            set { mCheckPlichtdaten = value; }
            get { return mCheckPlichtdaten; }
        }
        #endregion

        /// <summary>
        /// Only hides the asterisks and the hint text; the required-field check on OK still follows
        /// CheckPlichtdaten.
        /// </summary>
        public void setPflichtfelderNotVisible()
        {
            this.eingabeBerufstaetiger1.lblFirmaStern.Visible = false;
            this.eingabeBerufstaetiger1.lblAbschlussStern.Visible = false;
            this.eingabeBerufstaetiger1.lblVornameStern.Visible = false;
            this.eingabeBerufstaetiger1.lblNameStern.Visible = false;
            this.eingabeBerufstaetiger1.lblStrasseStern.Visible = false;
            this.eingabeBerufstaetiger1.lblPLZStern.Visible = false;
            this.eingabeBerufstaetiger1.lblPflichteingabeHinweis.Visible = false;
        }

        #region Fill GUI

        private void fillGUI()
        {
            // Clones keep edits local until OK copies them back; the logo path is read from this
            // clone on the next line.
            this.eingabeBerufstaetiger1.Berufstaetiger = (Berufstaetiger)mBeraterdaten.getBerater().Clone();
            this.eingabeFirmenlogo.FilePathFirmenlogo = this.eingabeBerufstaetiger1.Berufstaetiger.getFirmenlogo();
            this.eingabeVermittlerStatus.BeraterStatus = (BeraterStatus)mBeraterdaten.getBeraterStatus().Clone();
            this.EingabeBeteiligungen.Beteiligungen = (Beteiligungen)mBeraterdaten.getBeteiligungen().Clone();
            this.eingabeOmbudsLeute.Ombudsleute = (Ombudsleute)mBeraterdaten.getOmbudsleute().Clone();
            this.eingabeRegisterstelle1.Registerstelle = (Registerstelle)mBeraterdaten.getRegisterstelle().Clone();
            this.eingabeErlaubnisbehoerde1.Erlaubnisbehoerde = (Erlaubnisbehoerde)mBeraterdaten.getErlaubnisbehoerde().Clone();
        }

        #region btnOk_Click

        private void btnOk_Click(object sender, EventArgs e)
        {
            // setBerater must come first, because updateFirmenlogo writes the logo path onto the
            // adviser object set here.
            this.mBeraterdaten.setBerater(this.eingabeBerufstaetiger1.Berufstaetiger);
            this.updateFirmenlogo();
            this.mBeraterdaten.setBeraterStatus(this.eingabeVermittlerStatus.BeraterStatus);
            this.mBeraterdaten.setBeteiligungen(this.EingabeBeteiligungen.Beteiligungen);
            this.mBeraterdaten.setOmbudsleute(this.eingabeOmbudsLeute.Ombudsleute);
            this.mBeraterdaten.setErlaubnisbehoerde(this.eingabeErlaubnisbehoerde1.Erlaubnisbehoerde);
            this.mBeraterdaten.setRegisterstelle(this.eingabeRegisterstelle1.Registerstelle);
            // Saving happens before the required-field check, so the data is stored even if the
            // user then chooses to stay in the dialog.
            BeraterdatenUtil.save(UserConfigManager.getInstance().getBeraterdaten());

            if (CheckPlichtdaten)
            {
                bool vCloseForm = false;
                if (!UserConfigManager.getInstance().getBeraterdaten().sindPflichtfelderBefuellt(false))
                {
                    String[] vButtons = { "Ja", "Nein" };
                    CustomMessageBox vBox = new CustomMessageBox("Auf folgenden Reitern sind ggf. noch nicht alle Pflichteingaben getätigt:" + System.Environment.NewLine + System.Environment.NewLine
                        + "* Allgemein" + System.Environment.NewLine
                        + "* Status" + System.Environment.NewLine + System.Environment.NewLine
                        + "Möchten Sie trotzdem fortfahren?"
                        , "Hinweis", true, vButtons[0], vButtons[1]);
                    DialogResult vDR = vBox.ShowDialog();

                    // Any result other than OK from the Ja/Nein box keeps the form open for
                    // further input.
                    if (vDR != DialogResult.OK)
                        vCloseForm = true;
                }

                if(!vCloseForm)
                    this.Close(); 
            }
            else
                this.Close(); 
        }

        /// <summary>
        /// Virtual so a derived dialog can change how the logo is stored.
        /// </summary>
        protected virtual void updateFirmenlogo()
        {
            mBeraterdaten.getBerater().setFirmenlogo(eingabeFirmenlogo.FilePathFirmenlogo);
            this.eingabeFirmenlogo.updateFirmenlogo();
        }

        #endregion

        #region btnAbbrechen_Click

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion


        #endregion

        private void BeraterDaten_Load(object sender, EventArgs e)
        {
            // Focus starts on the firm field of the personal-data control.
            this.ActiveControl = this.eingabeBerufstaetiger1.txtFirma;
             
        }
    }
}
