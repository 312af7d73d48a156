using ZaldeNor.Vorsorgeaufwendungen.Base;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    public partial class AltesRecht : UIBasisControl
    {
        public AltesRecht()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Initialisiert die Steuerelemente mit den übergebenen Daten.
        /// </summary>
        /// <param name="input">Die Eingabedaten für die Vorsorgeaufwendungen.</param>
        /// <param name="output">Die Ausgabedaten für die Vorsorgeaufwendungen.</param>
        /// <param name="basisrenteEnabled">Gibt an, ob die Basisrente aktiviert ist.</param>
        /// <param name="isSER">Gibt an, ob es sich um die SER-Version handelt.</param>
        public void setData(IInputVorsorgeaufwendungenBase input,
            OutputVorsorgeaufwendungen output, bool basisrenteEnabled, bool isSER)
        {
            // Only this part receives the whole output and the basisrente flag.
            anzusetzendeVorsorgeaufwendungen_AltesRecht.setData(input, output, basisrenteEnabled, isSER);
            // This part and the next get only the 2004 output and calculation variants, not the
            // full output object.
            erhoehungsbetragBasisrente_AltesRecht.setData(input, output.getOutputVorsorgeaufwendungen2004(),
                output.getVorsorgeBerechnungsvarianten2004(), isSER);
            abzugAltersVorsorgeaufwendungen_AltesRecht.setData(input, output.getOutputVorsorgeaufwendungen2004(),
                output.getVorsorgeBerechnungsvarianten2004(), isSER);
            
            // Wenn kein SER und Jahr größer 2019, setze den abzugsfähigen Wert auf 0
            if (!isSER && input.getYear() > 2019)
            {
                // Outside the SER variant, any year after 2019 always shows zero here, whatever
                // the output holds for the 2004 total.
                naAbzugsfaehigGesamt_AltesRecht.Value = 0m;
            }
            else
            {
                // For SER, or for years up to 2019, the calculated 2004 total is shown unchanged.
                naAbzugsfaehigGesamt_AltesRecht.Value = output.getIngesamtAbzugsfaehig2004();
            }
        }
    }
}
