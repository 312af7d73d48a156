/*
 * Subclasses the shared person-data control, setting the address button's border color and showing
 * the address-data button, inside suspended layout.
 */
using Common_UI;

namespace Tool_UI.ELLEREL.ApplicationControls
{
    public class PersonenDaten : Common_UI.ApplicationControls.PersonenDaten
    {
        public PersonenDaten()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
        }


        private void InitializeComponent()
        {
            this.grpPartner.SuspendLayout();
            this.GRPInteressent.SuspendLayout();
            this.grpKinder.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).BeginInit();
            this.SuspendLayout();

            // btnAdressdaten
            this.btnAdressdaten.Appearance.BorderColor = System.Drawing.SystemColors.Control;
            // 
            // PersonenDaten
            // 
            this.Name = "PersonenDaten";
            this.ZeigeAdressdatenButtonAn = true;
            this.grpPartner.ResumeLayout(false);
            this.GRPInteressent.ResumeLayout(false);
            this.grpKinder.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
