/*
 * An 18-by-18 picture box that shows the resource image rotesAusrufezeichen.png, or an image
 * supplied through setImage.
 */
using Common_Base.Application;
using Common_Core.Util;
using Infragistics.Win.UltraWinEditors;
using System.Drawing;

namespace DrateMex.TORRAREL.CustomControls
{
    public class ExclamationMark : UltraPictureBox
    {
        public ExclamationMark()
        {
            this.InitializeComponent();
            // With no application context, the resource image is not loaded and the box stays
            // empty until setImage is called.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            this.Image = ResourceHelper.getResourceImage("rotesAusrufezeichen.png");
        }

        private void InitializeComponent()
        {
            this.SuspendLayout();
            this.Size = new Size(18, 18);
            this.Text = string.Empty;
            this.ResumeLayout(false);
        }

        public void setImage(Image image)
        {
            this.Image = image;
        }
    }
}
