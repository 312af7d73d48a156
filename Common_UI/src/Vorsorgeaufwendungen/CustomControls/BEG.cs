/*
 * Shows the "Recht ab 2010" block. setData passes the input and output to the two nested controls
 * and writes the 2010 total deductible amount into a read-only currency field.
 */
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using ZaldeNor.Vorsorgeaufwendungen.AD2010;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    /// <summary>
    /// User Control der "Recht ab 2010" Anzeige
    /// </summary>	
    public partial class BEG : UIBasisControl
    {
       

        #region Konstruktoren - Komponenten initialisieren

        public BEG()
            : base()
        {
            InitializeComponent();
        }

        #endregion Konstruktoren - Komponenten initialisieren


        #region Methoden

        /// <summary>
        /// Call this only after construction, since InitializeComponent creates the child controls.
        /// Both the second child and the total read from the same getOutputVorsorgeaufwendungen2010
        /// result.
        /// </summary>
        public void setData(IInputVorsorgeaufwendungen2010 input, OutputVorsorgeaufwendungen output, bool basisrenteEnabled)
        {
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG.setData(input, output, basisrenteEnabled);
            this.abzugKVPBeitrage_BuergerEntlG.setData(input, output.getOutputVorsorgeaufwendungen2010());
            this.naAbzugsfaehigGesamt_BEG.Value = output.getOutputVorsorgeaufwendungen2010().getIngesamtAbzugsfaehig2010();
        }

        #endregion Methoden
    }
}
