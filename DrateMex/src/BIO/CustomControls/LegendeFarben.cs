/*
 * Shows a legend of four colored boxes for very high, high, medium and low-or-no
 * Absicherungsbedarf; the constructor loads each box image from the resources.
 */
using Common_Base.Application;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;


namespace DrateMex.BIO.CustomControls
{
    /// <summary>Informationen zu den verwendeten Farben</summary>
    public partial class LegendeFarben : UIBasisControl
    {
        /// <summary>Konstruktor der Farben Felgende</summary>
        public LegendeFarben()
        {
            InitializeComponent();

            // With no application context, the constructor stops here and all four boxes stay
            // without an image.
            if (AppContextProvider.getApplicationContext() == null) return;

            pbDunkelrot.Image = ResourceHelper.getResourceImage("KastenDunkelrot.png");
            pbRot.Image = ResourceHelper.getResourceImage("KastenRot.png");
            pbGelb.Image = ResourceHelper.getResourceImage("KastenGelb.png");
            pbGruen.Image = ResourceHelper.getResourceImage("KastenGruen.png");
        }
    }
}
