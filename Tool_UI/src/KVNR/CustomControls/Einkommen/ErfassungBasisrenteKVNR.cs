/*
 * Shows one person's yearly basic-pension contribution read-only and lets the user open a
 * calculator dialog filled with values from the scenario output. setData must run first: it stores
 * which person (VIPA) the control serves and fills the field from the customer's pension situation
 * for the year of the calculation date. The calc button saves and clears the manual flags, reads
 * the contributions from the output services, restores the flags and then opens the dialog.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Base.Enums;
using Common_Core.UserConfig;
using Common_UI.ApplicationFrames;
using Tool_Core.KVNR.Service.Output;
using Tool_Core.KVNR.Model;
using Common_Base.Application;
using Tool_Core.KVNR.Model.SzenarioDaten;

namespace Tool_UI.KVNR.CustomControls.Einkommen
{
    public partial class ErfassungBasisrenteKVNR : UIBasisControl
    {
        public ErfassungBasisrenteKVNR()
        {
            InitializeComponent();

            AppContextProvider.getApplicationContext();
        }

        public void setData(VIPA vipa)
        {
            this.vipa = vipa;

            // The year comes from the application's Berechnungsdatum, so a different calculation
            // date changes the value shown here.
            naBeitraegeBasisrente.Value = base.Kunde.getVersorgungssituation().getVorhandeneBasisrenteJahrI(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), vipa);
        }

        private void calcBasisrente_Click(object sender, EventArgs e)
        {
            // The manual flags of V, and of P when married, are saved and set to false so the
            // values read below are taken while no manual entry is flagged; each flag gets its
            // saved value back before the dialog opens.
            bool wert1 = base.Kunde.getPerson(VIPA.V).getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell();
            bool wert2 = false;
            base.Kunde.getPerson(VIPA.V).getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(false);
            if (base.Kunde.isVerheiratet())
            {
                wert2 = base.Kunde.getPerson(VIPA.P).getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell();
                base.Kunde.getPerson(VIPA.P).getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(false);

            }

            PersonenDatenKVNR personenDatenVater = ((KVNRSzenario)base.Kunde.getSzenario()).getPersonendatenKVNR(VIPA.V);
            // Only the first output service is used; the list must hold at least one entry, or the
            // indexing throws.
            IOutputKVNRService outputVater = personenDatenVater.getOutputKVNRServices()[0];
            decimal beitraegeBasisRenteVater = outputVater.getInputVorsorgeaufwendungen().getBeitraegeAllerSonstigenVorsorgeaufwendungen(VIPA.V);

            // Stays 0 when the customer is not married, so the dialog then gets only the V value.
            decimal beitraegeBasisRenteMutter = 0;
            if (base.Kunde.isVerheiratet())
            {
                PersonenDatenKVNR personenDatenMutter = ((KVNRSzenario)base.Kunde.getSzenario()).getPersonendatenKVNR(VIPA.P);                
                IOutputKVNRService outputMutter = personenDatenMutter.getOutputKVNRServices()[0];
                beitraegeBasisRenteMutter = outputMutter.getInputVorsorgeaufwendungen().getBeitraegeAllerSonstigenVorsorgeaufwendungen(VIPA.P);

                base.Kunde.getPerson(VIPA.P).getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(wert2);
            }
            base.Kunde.getPerson(VIPA.V).getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(wert1);


            // The dialog is modal, so this handler returns only after it closes.
            VorsorgeaufwendungenRechner vorsorgeaufwendungenRechner = new VorsorgeaufwendungenRechner(false, beitraegeBasisRenteVater, beitraegeBasisRenteMutter, true);
            vorsorgeaufwendungenRechner.ShowDialog();            
        }
    }
}
