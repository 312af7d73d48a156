namespace Tool_UI.FPR.ApplicationControls
{
    /// <summary>
    /// Zusammenfassung für Einkommen.
    /// </summary>
    public partial class Einkommen : Tool_UI.RRP.ApplicationControls.Einkommen
    {
        /// <summary>
        /// The designer hides the pension-start row and moves the tax-rate rows up into its place.
        /// </summary>
        public Einkommen()
        {
            //
            // Erforderlich für die Windows Form-Designerunterstützung
            //
            InitializeComponent();
        }
    }
}
