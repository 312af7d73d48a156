/*
 * Calculates retirement provision expenses for a selected year and shows them in the embedded
 * detail control. The constructor fills the year combo; selecting its first entry raises
 * ValueChanged, which runs fillGUI, which calls calculateVorsorgeaufwendungen and hands the input,
 * the new output and a flag to the detail control. The input object is shared state: each
 * recalculation writes the chosen year and, if given, that year's basic pension savings into it.
 * Printing builds a document from the same input and year.
 */
using System;
using System.ComponentModel;
using Common_Base_Calc.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_UI.Delegates;
using Common_Base_Calc.Types.Finance;
using Common_UI.Vorsorgeaufwendungen.CustomControls;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config.Entities.Types;
using Common_Base.Config.Entities;
using Common_Print.TextGenerators;
using Common_Base.Application;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.Auswertung.Interfaces;
using Common_UI.ButtonControls;
using Infragistics.Win.UltraWinGrid;
using Common_Print.Interfaces;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Vorsorgeaufwendungen
{
    /// <summary>
    /// Detailmaske für den Regler Vorsorgeaufwendungen.
    /// Es wird der maximale Betrag pro Jahr berechnet, der für eine private Altersvorsorge steuerlich angesetzt werden kann.
    /// </summary>
    public partial class VorsorgeaufwendungenScreenNeu : UIDetailmasken
    {
        #region enums

        private enum Auswahl
        {
            BEG,
            AEG,
            ALTESRECHT
        }

        #endregion enums

        #region Members

        /// <summary>
        /// Passed in by the caller; together with isSER it decides the flag handed to the detail
        /// control in fillGUI.
        /// </summary>
        private readonly bool isVER;
        /// <summary>
        /// Set only when the input's contribution type is SER; otherwise it stays false.
        /// </summary>
        private readonly bool isSER;
        /// <summary>
        /// When false, the year combo is hidden and calculateVorsorgeaufwendungen leaves the
        /// input's year and basic pension savings untouched.
        /// </summary>
        private readonly bool showJahr;

        private readonly InputVorsorgeaufwendungen inputVorsorgeaufwendungen;
        /// <summary>
        /// Optional per-year savings of the basic pension; null means the input's own basic pension
        /// savings are kept.
        /// </summary>
        private readonly IListJN<Ansparphase> sparleistungBasisrente;

        /// <summary>
        /// Replaced on every recalculation and built from the current state of the input.
        /// </summary>
        private OutputVorsorgeaufwendungen outputVorsorgeaufwendungen;

        /// <summary>
        /// Re-entrancy guard for fillGUI, so a change event raised while the display is being
        /// updated does not start a second calculation.
        /// </summary>
        private bool updating;

        #endregion Members

        #region Constructor

        /// <summary>
        /// Erzeugt eine neue Maske
        /// </summary>
        /// <param name="input1">Input-Klasse für Berechnung der Altersvorsorgeaufwendungen</param>
        /// <param name="isVER">True, wenn eigenen Altersvorsorgeaufwendungen angesetzt  werden</param>
        /// <param name="showJahr">True, wenn das Betrachtungsjahr angezeigt wird</param>
        /// <param name="sparleistungBasisrente1">Sparleistungen der Basisrente je Jahr</param>

        public VorsorgeaufwendungenScreenNeu(InputVorsorgeaufwendungen input1, bool isVER, bool showJahr = true,
            IListJN<Ansparphase> sparleistungBasisrente1 = null)
        {
            InitializeComponent();

            // Without an application context the form is only laid out; no field is set and no
            // calculation runs.
            if(AppContextProvider.getApplicationContext() == null)
            {
                //Wird zum Designen genutzt, wenn die Maske hier als der J Designer geöffnet wird.
                return;
            }
            
            setVisualStyle();
            inputVorsorgeaufwendungen = input1;
            sparleistungBasisrente = sparleistungBasisrente1;
            this.isVER = isVER;
            if(input1.getVorsorgeaufwendungenBeitraege() == VorsorgeaufwendungenBeitraege.SER)
            {
                isSER = true;
            }
            this.showJahr = showJahr;
            cbBetrachtungsjahr.Visible = showJahr;
            lblBetrachtungsjahr.Visible = showJahr;
            fillcbBetrachtungsjahr();
            // Selecting index 0 needs at least one year in the list; the first entry is the
            // calculation year.
            cbBetrachtungsjahr.SelectedIndex = 0; //Damit wird CalculatedVorsorgeaufwendungen aufgerufen
            fillGUI();
        }

        #endregion Constructor

        private void fillcbBetrachtungsjahr()
        {
            // Offers each year from the calculation date's year up to, but not including, the
            // death year returned for VIPA.VI; a calculation year Y and a death year D give the
            // years Y to D-1, so D-Y entries.
            for(int i = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(); i < Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear(); i ++)
            {
                cbBetrachtungsjahr.Items.Add(i);
            }
        }

        public void fillGUI()
        {

            if(updating)
            {
                return;
            }
            updating = true;
            
            // The output must be rebuilt before the detail control receives it.
            calculateVorsorgeaufwendungen();

            // The third argument is false only when the contribution type is SER and isVER is
            // false; in every other case it is true.
            if (isSER || isVER)
            {
                anzusetzendeVorsorgeaufwendungen.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, isVER);
            }
            else
            {
                anzusetzendeVorsorgeaufwendungen.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, true);
            }
            updating = false;
        }

        /// <summary>
        /// Berechnung der max. absetzbaren Altersvorsorgeaufwendungen für den aktuellen Jahr
        /// </summary>
        private void calculateVorsorgeaufwendungen()
        {
            // Without the year selection the input keeps whatever year it already holds and only
            // the output is rebuilt.
            if (showJahr)
            {
                int aktJahr = getAktJahr();
                if (sparleistungBasisrente != null)
                {
                    // Looks up the entry for the selected year and copies its savings into the
                    // input as a flat yearly amount, with the lump sum and the increase cleared,
                    // so only that year's payment counts.
                    Ansparphase ansparphase = ListHelper.getJahresItem(sparleistungBasisrente, getAktJahr());

                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setEinmalbeitrag(0);
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setBetragswert(ansparphase.getSparleistung());
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setSteigerung(0);
                }
                // Moves the input to the selected year before the output is built from it.
                inputVorsorgeaufwendungen.setYear(aktJahr);
            }
            // Builds a new output from the input as it now stands; the previous output is
            // discarded.
            outputVorsorgeaufwendungen = new OutputVorsorgeaufwendungen(inputVorsorgeaufwendungen);
        }

        #region Events

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private int getAktJahr()
        {
            // The combo holds the int years added in fillcbBetrachtungsjahr, so its value is
            // unboxed directly to the year.
            return (int)cbBetrachtungsjahr.Value;
        }

        private void cbBetrachtungsjahr_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Every change of the selected year recalculates and refreshes the detail control.
            fillGUI();
        }

        private void btnDrucken_Click(object sender, EventArgs e)
        {
            // The printout uses the same input and the currently selected year as the last
            // calculation.
            ITXTextGenerator textGenerator = new TxTextGenVorsorgeaufwendungen(inputVorsorgeaufwendungen, this.Titel,
                isSER, isVER, getAktJahr(), true, true);
            DokumentenAnsichtDOC da = new DokumentenAnsichtDOC(this.Titel, textGenerator, true, false);
            
            // The name is surname, underscore, first name, then Guenstigerpruefung, with
            // Sparleistung appended when the input's contribution type is VER; a surname N and a
            // first name V give N_VGuenstigerpruefungSparleistung.
            string filename = string.Format("{0}_{1}Guenstigerpruefung{2}", Kunde.getInteressent().getName(),
                Kunde.getInteressent().getVorname(),
                inputVorsorgeaufwendungen.getVorsorgeaufwendungenBeitraege().Equals(VorsorgeaufwendungenBeitraege.VER)
                    ? "Sparleistung"
                    : string.Empty);

            da.DocumentName = filename;

            // Shown modally, with this form as its owner.
            da.ShowDialog(this);
        }

        private void cbAuswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            fillGUI();
        }

        #endregion Events
    }
}
