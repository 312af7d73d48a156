/*
 * Shows a captioned legend that pairs four arrow icons and one grey circle with their need-level
 * labels in a flow-layout panel. The constructor loads the icons, and TextCaption reads or
 * replaces the caption text.
 */
using Common_Base.Application;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;

namespace DrateMex.BIO.CustomControls
{
    /// <summary>Ansicht Pfeil-Legende</summary>
    public partial class LegendePfeile : UIBasisControl
    {
        /// <summary>Konstruktor Pfeil-Legend</summary>
        public LegendePfeile()
        {
            InitializeComponent();

            // With no application context, the constructor stops here and all five icons stay
            // blank.
            if (AppContextProvider.getApplicationContext() == null) return;

            pictureBox1.Image = ResourceHelper.getResourceImage("PfeilGelb.png");
            pictureBox2.Image = ResourceHelper.getResourceImage("PfeilRot.png");
            // pictureBox3 sits beside the "sehr hoher" label, so it gets the dark red arrow.
            // pictureBox1, pictureBox2 and pictureBox4 likewise match the medium, high and low
            // labels placed next to them.
            pictureBox3.Image = ResourceHelper.getResourceImage("PfeilDunkelRot.png");
            pictureBox4.Image = ResourceHelper.getResourceImage("PfeilGruen.png");
            pictureBox5.Image = ResourceHelper.getResourceImage("KreisGrau.png");
        }

        /// <summary>Label für die Legende auswählen</summary>
        public string
            TextCaption { get { return lblCaption.Text; } set { lblCaption.Text = value; } }
    }
}
