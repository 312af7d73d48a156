/*
 * Modal detail dialog for two yearly amounts, Freibetrag and Hinzurechnungsbetrag. The constructor
 * stores the passed values and fillGUI copies them into the two currency inputs; when an input is
 * validated its value is written back to the matching field, and the two properties expose the
 * fields. OK and Cancel only set DialogResult and close, so the fields hold the last validated
 * values either way and DialogResult tells which button ended the dialog.
 */
#region NameSpaceReferences

using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;

#endregion

namespace DrateMex.BIO.ApplicationFrames.Lebenseinkommen
{
    public partial class DetailLohnsteuer : UIDetailmasken
    {
        #region Variablen
       
        private decimal freibetrag;

        private decimal hinzurechnungsbetrag;

        /// <summary>
        /// True while fillGUI writes into the inputs; a nested call to fillGUI during that time
        /// returns at once.
        /// </summary>
        private bool updating;

        #endregion

       #region Konstruktoren

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public DetailLohnsteuer(decimal freibetrag, decimal hinzurechnungsbetrag)
        {

            // InitializeComponent must run first so the inputs and pnlHeader exist before the
            // header text and fillGUI use them.
            this.InitializeComponent();
            this.registerKeyEventHandler(this);
            this.setVisualStyle();

            // The fields are set before fillGUI, which copies them into the inputs.
            this.freibetrag = freibetrag;
            this.hinzurechnungsbetrag = hinzurechnungsbetrag;
            
            this.pnlHeader.Text = "Lohnsteuerdaten";
            this.fillGUI();
        }

        #endregion

        #region Methoden Allgemein

        /// <summary>
        /// Befüllt die GUI.
        /// </summary>
        public void fillGUI()
        {
            if (this.updating == true)
            {
                return;
            }

            updating = true;

            this.neHinzuBetrag.Value = hinzurechnungsbetrag;
            this.neFreibetrag.Value = freibetrag;

            updating = false;
        }

        #endregion        

        #region Eigenschaften

        public decimal Freibetrag
        {
            get { return freibetrag; }
            // Setting the property does not refresh the input; fillGUI must be called for that.
            set { freibetrag = value; }
        }

        public decimal Hinzurechnungsbetrag
        {
            get { return hinzurechnungsbetrag; }
            set { hinzurechnungsbetrag = value; }
        }
        
        #endregion

        #region Events

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        private void neFreibetrag_Validated(object sender, EventArgs e)
        {
            // Copied on Validated, so the field changes when the input loses focus, not on each
            // keystroke.
            this.freibetrag = this.neFreibetrag.Value;
        }

        private void neHinzuBetrag_Validated(object sender, EventArgs e)
        {
            this.hinzurechnungsbetrag = this.neHinzuBetrag.Value;
        }

        #endregion
    }
}
