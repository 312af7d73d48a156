/*
 * Shows and edits one person's yearly Basisrente contribution. setData stores the VIPA and loads
 * the existing amount for the year of the calculation date. From then on, every change of the
 * currency input is written back to the customer's Versorgungssituation as a Basisrente
 * Versorgungsweg for that VIPA.
 */
using System;
using EvraRia.Collection.Interfaces;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_UI.ApplicationImplementation.Base;

namespace Tool_UI.WELDEBEX.CustomControls.Einkommen
{
    public partial class ErfassungBasisrenteWELDEBEX: UIBasisControl
    {
        /// <summary>
        /// Stays Keine until setData runs, so value changes before that act on the Keine entries.
        /// </summary>
        VIPA vipa = VIPA.Keine;

        public ErfassungBasisrenteWELDEBEX()
        {
            //Initialisierung der Controls
            InitializeComponent();
            if (AppContextProvider.getApplicationContext() == null) return;           
        }


        /// <summary>
        /// Laden der Daten in die GUI.
        /// </summary>
        public void setData(VIPA vipa1)
        {
            vipa = vipa1;
            this.naBeitraegeBasisrente.Value = Kunde.getVersorgungssituation().getVorhandeneBasisrenteJahrI(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), vipa);
        }

        /// <summary>
        /// Neuen Betrag in das Sparmodell stellen
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void naBeitraegeBasisrente_ValueChanged(object sender, EventArgs e)
        {
            // All Basisrente entries of this person; the branch below depends on how many there
            // are.
            IListJN<VersorgungswegBestand> sparmodelle = Kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.Basisrente, vipa);
            decimal value = this.naBeitraegeBasisrente.Value;

            // A zero amount removes every existing Basisrente entry for the person instead of
            // keeping one with zero savings.
            if (value == 0)
            {
                if (sparmodelle.size() > 0)
                {
                    foreach (VersorgungswegBestand vw in sparmodelle)
                    {
                        Kunde.getVersorgungssituation().removeVersorgungsweg(vw);
                    }
                }
            }
            else
            {
                VersorgungswegBestand versorgungsweg;
                // With no entry, a new one is created and tagged with the VIPA. Otherwise the
                // first entry is updated and any further entries stay unchanged. For example,
                // entering 1200 with no entry creates one with Sparleistung 1200, and entering 0
                // later removes it again.
                if (sparmodelle.size() == 0)
                {
                    versorgungsweg = new VersorgungswegBestand(VersorgungswegType.Basisrente);
                    versorgungsweg.setVipa(vipa);
                    Kunde.getVersorgungssituation().addVersorgungsweg(versorgungsweg);
                }
                else
                {
                    versorgungsweg = sparmodelle.get(0);
                }
                versorgungsweg.setSparleistung(value);
            }
        }
        
    }
}
