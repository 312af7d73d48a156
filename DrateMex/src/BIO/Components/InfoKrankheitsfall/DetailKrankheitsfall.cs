using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.Kundendaten;

namespace DrateMex.BIO.Components.InfoKrankheitsfall
{
    public partial class DetailKrankheitsfall : UIDetailmasken
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public DetailKrankheitsfall()
        {
            // The customer constructor chains here, so the controls exist before SetValues is
            // called.
            InitializeComponent();
        }

        /// <summary>
        /// Constructor
        /// </summary>
        public DetailKrankheitsfall(Kunde kunde)
            : this()
        {
            //Werte auf infotexte überstuern
            infoKrankheitsfall1.SetValues(kunde);
        }

        /// <summary>
        /// Maske schließen
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // Only OK closes this dialog, because the cancel button is hidden in the designer.
            this.Close();
        }

    }
}
