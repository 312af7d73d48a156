using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Beraterdaten;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.Beraterdaten
{
    /// <summary>
    /// Beteiligungen GUI
    /// </summary>
    public partial class EingabeBeteiligungen : UIBasisControl
    {
        #region Instanzvariablen

        private bool updating;
        private Beteiligungen mBeteiligungen;

        #endregion

        #region Konstruktoren

        /// <summary>
        /// Standardkontruktor, initialisiert GUI
        /// </summary>
        public EingabeBeteiligungen()
        {
            InitializeComponent();

            // The setting is read only when an application context exists. Without one, for
            // example in the designer, the input controls stay enabled.
            if (AppContextProvider.getApplicationContext() != null)
            {
                setControlPropertys(this, ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterEingabeBeteiligungenEnabled());
            }

            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Goes through the whole control tree recursively, because the editors sit inside group
        /// boxes and the ClientArea of panels. Only text editors, radio buttons and checkboxes are
        /// switched; labels and containers keep their state.
        /// </summary>
        private void setControlPropertys(Control c, bool enabled)
        {
            foreach (Control control in c.Controls)
            {
                if (control is Infragistics.Win.UltraWinEditors.UltraTextEditor || control is RadioButton || control is Infragistics.Win.UltraWinEditors.UltraCheckEditor)
                {
                    control.Enabled = enabled;
                }

                setControlPropertys(control, enabled);
            }
        }

        /// <summary>
        /// Gibt ein <code>object Beteiligungen</code> zurück
        /// oder setzt dieses
        /// </summary>
        public Beteiligungen Beteiligungen
        {
            get { return mBeteiligungen; }
            set
            {
                // A null value is ignored, so the previous model and the displayed fields remain.
                // Until a model has been set, fillGUI and every handler would dereference null.
                if (value != null)
                {
                    mBeteiligungen = value;
                    fillGUI();
                }
            }
        }
        #endregion //Konstruktoren


        #region Methoden
        /// <summary>
        /// Füllt die GUI-Felder mit den Werten aus dem Datenbestand
        /// </summary>
        public override void fillGUI()
        {
            // Re-entry guard: every checkbox handler writes to the model and then calls fillGUI,
            // and fillGUI itself sets Checked on those checkboxes, which raises CheckedChanged
            // again. Without this flag each assignment below would recurse back into fillGUI.
            if (updating)
            {
                return;
            }

            // The flag has to be set before any control is touched and cleared only at the end,
            // otherwise the handlers fired by the assignments below would start a nested refill.
            // If one of the model getters throws, the flag stays true and later refills are
            // skipped.
            updating = true;

            chkMutterKapital.Checked = mBeteiligungen.isMutterunternehmenBesitztMehrAlsZehnProzentKapital();
            chkMutterStimmrecht.Checked = mBeteiligungen.isMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte();

            chkUnternehmenKapital.Checked = mBeteiligungen.isVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital();
            chkUnternehmenStimmrecht.Checked = mBeteiligungen.isVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte();

            // The name and kind panel is shown when at least one of the four inbound flags is set.
            // Example: only the voting-rights flag of an insurer is true, so the panel appears;
            // once all four are false it is hidden again.
            if (
                mBeteiligungen.isMutterunternehmenBesitztMehrAlsZehnProzentKapital()
                || mBeteiligungen.isMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte()
                || mBeteiligungen.isVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital()
                || mBeteiligungen.isVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte()
                )
            {
                pnlMutterunternehmen.Visible = true;

                // These fields are loaded only while the panel is visible. A hidden panel keeps
                // whatever text and radio state it had, and the model values stay unchanged.
                txtNameUnternehmen.Text = mBeteiligungen.getNameDesMutterVersicherungsunternehmens();

                // Every value other than DIREKT, including an unset one, selects the "indirekt"
                // button. That button's handler is empty, so this assignment does not write
                // anything back to the model.
                if (mBeteiligungen.getArtDerBeteiligung() == BeteiligungsArt.DIREKT)
                {
                    rdbDirekteBeteiligung.Checked = true;
                }
                else
                {
                    rdbIndirekteBeteiligung.Checked = true;
                }
            }
            else
            {
                pnlMutterunternehmen.Visible = false;
            }

            chkVermittlungsFirmaKapital.Checked = mBeteiligungen.isVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens();
            chkVermittlungsFirmaStimmrecht.Checked = mBeteiligungen.isVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens();

            // The outbound name field follows the same rule, with two flags: it is shown when
            // either the capital flag or the voting-rights flag of the firm in an insurer is set.
            if (mBeteiligungen.isVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens()
                || mBeteiligungen.isVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens()
                )
            {
                pnlNameVersicherungsunternehmen.Visible = true;

                txtNameVermittlungsFirmaVersicherungsunternehmen.Text = mBeteiligungen.getNameDesVersicherungsunternehmens();
            }
            else
            {
                pnlNameVersicherungsunternehmen.Visible = false;
            }

            updating = false;
        }
        #endregion //Methoden

        /// <summary>
        /// Handhabt Ändern von Mutterunternehmen 'hatKapital'
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void chkMutterKapital_CheckedChanged(object sender, EventArgs e)
        {
            // The model is updated first and fillGUI runs afterwards, so panel visibility is
            // worked out from the new value. Reversing the order would show or hide the panels
            // according to the previous state.
            mBeteiligungen.setMutterunternehmenBesitztMehrAlsZehnProzentKapital(chkMutterKapital.Checked);
            fillGUI();
        }


        /// <summary>
        /// Handhabt Ändern von Mutterunternehmen 'hatStimmrechte'
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void chkMutterStimmrecht_CheckedChanged(object sender, EventArgs e)
        {
            mBeteiligungen.setMutterunternehmenBesitztMehrAlsZehnProzentStimmrechte(chkMutterStimmrecht.Checked);
            fillGUI();
        }


        /// <summary>
        /// Handhabt Ändern von Unternehmen 'hatKapital'
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void chkUnternehmenKapital_CheckedChanged(object sender, EventArgs e)
        {
            mBeteiligungen.setVersicherungsunternehmenBesitztMehrAlsZehnProzentKapital(chkUnternehmenKapital.Checked);
            fillGUI();
        }


        /// <summary>
        /// Handhabt Ändern von Unternehmen 'hatStimmrechte'
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param> 
        /// <param name="e"> normale Übergabeparameter</param>
        private void chkUnternehmenStimmrecht_CheckedChanged(object sender, EventArgs e)
        {
            mBeteiligungen.setVersicherungsunternehmenBesitztMehrAlsZehnProzentStimmrechte(chkUnternehmenStimmrecht.Checked);
            fillGUI();
        }


        /// <summary>
        /// Handhabt Ändern des Namens des Mutter-/ Versicherungsunternehmens
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void txtNameUnternehmen_Validated(object sender, EventArgs e)
        {
            // Validated fires only once the field loses focus and passes validation, so the text
            // reaches the model on leaving the field and not on each keystroke.
            mBeteiligungen.setNameDesMutterVersicherungsunternehmens(txtNameUnternehmen.Text);
        }


        /// <summary>
        /// Übernimmt die gewählte Beteiligungsart in den Datenbestand
        /// </summary>
        private void toggleBeteiligung()
        {
            // Both buttons are checked so that a change event raised while one button is already
            // cleared and the other not yet set changes nothing. Only a state where exactly one
            // button is checked is written to the model.
            if (rdbDirekteBeteiligung.Checked && !rdbIndirekteBeteiligung.Checked)
            {
                mBeteiligungen.setArtDerBeteiligung(BeteiligungsArt.DIREKT);
            } else if (!rdbDirekteBeteiligung.Checked && rdbIndirekteBeteiligung.Checked)
            {
                mBeteiligungen.setArtDerBeteiligung(BeteiligungsArt.INDIREKT);
            }
        }



        /// <summary>
        /// Handhabt Ändern von Beteiligungsart 'direkt'
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void rdbDirekteBeteiligung_CheckedChanged(object sender, EventArgs e)
        {
            // Within one container the two radio buttons switch each other, so this handler also
            // fires when "indirekt" gets selected, with "direkt" cleared. That call stores
            // INDIREKT, which is why the "indirekt" handler can stay empty.
            toggleBeteiligung();
        }


        /// <summary>
        /// Handhabt Ändern von Beteiligungsart 'indirekt'
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void rdbIndirekteBeteiligung_CheckedChanged(object sender, EventArgs e)
        {
        }



        /// <summary>
        /// Handhabt Ändern von Vermittlungsfirma 'hatKapital'
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void chkVermittlungsFirmaKapital_CheckedChanged(object sender, EventArgs e)
        {
            mBeteiligungen.setVermittlungsfirmaBesitztMehrAlsZehnProzentKapitalEinesVersicherungsunternehmens(chkVermittlungsFirmaKapital.Checked);
            fillGUI();
        }


        /// <summary>
        /// Handhabt Ändern von Vermittlungsfirma 'hatStimmrechte'
        /// </summary>        
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void chkVermittlungsFirmaStimmrecht_CheckedChanged(object sender, EventArgs e)
        {
            mBeteiligungen.setVermittlungsfirmaBesitztMehrAlsZehnProzentStimmrechteEinesVersicherungsunternehmens(chkVermittlungsFirmaStimmrecht.Checked);
            fillGUI();
        }


        /// <summary>
        /// Handhabt Ändern von Versicherungsunternehmen
        /// </summary>
        /// <param name="sender"> normale Übergabeparameter</param>
        /// <param name="e"> normale Übergabeparameter</param>
        private void txtNameVermittlungsFirmaVersicherungsunternehmen_Validated(object sender, EventArgs e)
        {
            mBeteiligungen.setNameDesVersicherungsunternehmens(txtNameVermittlungsFirmaVersicherungsunternehmen.Text);
        }

        private void EingabeBeteiligungenLoad(object sender, EventArgs e)
        {
            ActiveControl = chkMutterKapital;
        }
        
    }
}
