/*
 * Adapts the shared layer-comparison view for this check. The constructor hides flowLayoutPanel1,
 * and InitializeComponent hides the consideration label and the basis and private checkboxes and
 * keeps the second layer undivided. The overridden fillGUI reads the scenario's investment wishes
 * and sets a suitability for each pension product on schichtenmodell1. It then sets the legend
 * images and the visibility of the detail tab and the hint label.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using Common_Print.Components.VorsorgeHaus;

namespace DrateMex.BAVCheckCustom
{
    public class Schichtenvergleich : DrateMex.ApplicationControls.Schichtenvergleich
    {
        /// <summary>
        /// Set while fillGUI runs; a nested call during that time returns without changing
        /// anything.
        /// </summary>
        private bool updating;
        private System.ComponentModel.IContainer components;

        public Schichtenvergleich()
        {
            InitializeComponent();
            this.registerKeyEventHandler(this);
            this.setVisualStyle();

            this.flowLayoutPanel1.Visible = false;
            
        }



        protected override void fillGUI()
        {

            if ( this.updating)
            {
                return;
            }
            this.updating = true;

            Anlagewuensche anlagenwuensche = this.Kunde.getSzenario().getAnlagewuensche();

            this.schichtenmodell1.SetGesetzlicheRenteText(this.Kunde.getInteressent().getPflichtversorgung());

            this.schichtenmodell1.SetEignung(anlagenwuensche.getPrivateVersorgung(), EnumVorsorgeprodukt.PrivateVersorgung);
            this.schichtenmodell1.SetEignung(anlagenwuensche.getRiesterRente(), EnumVorsorgeprodukt.RiesterRente);
            this.schichtenmodell1.SetEignung(anlagenwuensche.getBetrieblichAlterversorgung(), EnumVorsorgeprodukt.BetrieblicheAltersversorgung);
            this.schichtenmodell1.SetEignung(anlagenwuensche.getBasisrente(), EnumVorsorgeprodukt.Basisrente);
            // The statutory pension is marked suitable on every fill, whatever the answers are.
            this.schichtenmodell1.SetEignung(Eignung.Geeignet, EnumVorsorgeprodukt.GesetzlicheRente);

            // Legend images for the unsuitable, partly suitable and suitable states are reloaded
            // from resources on every fill.
            this.pcbUngeeignet.Image = ResourceHelper.getResourceImage("KastenRot.png");
            this.pcbBedingtgeeignet.Image = ResourceHelper.getResourceImage("KastenGelb.png");
            this.pcbGeeignet.Image = ResourceHelper.getResourceImage("KastenGruen.png");


            // Details are filled only once at least one question is answered; otherwise the detail
            // tab is hidden until a later fill finds an answered question.
            if (anlagenwuensche.isEineFrageBeantwortet())
            {
                this.schichtenDetailCtrl1.setData();
                this.ultraTabControl1.Tabs["utabDetailauswertung"].Visible = true;
            }
            else
            {
                this.ultraTabControl1.Tabs["utabDetailauswertung"].Visible = false;
            }

            // The hint stays visible while any question is unanswered and is hidden once all are
            // answered.
            if (anlagenwuensche.isAlleFragenBeantwortet())
            {
                this.lblHinweis.Visible = false;
            }
            else
            {
                this.lblHinweis.Visible = true;
            }

             // Riester is hidden in the detail control on every fill, after the detail data may
             // have been set.
             this.schichtenDetailCtrl1.SetVisibilityRiester(false);
             this.updating = false;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // lblBeruecksichtung
            // 
            this.lblBeruecksichtung.Visible = false;
            // 
            // chkBasis
            // 
            this.chkBasis.Visible = false;
            // 
            // chkPrivat
            // 
            this.chkPrivat.Visible = false;
            // 
            // schichtenmodell1
            // 
            this.schichtenmodell1.ZweiteSchichtAufteilen = false;
            // 
            // Schichtenvergleich
            // 
            this.Name = "Schichtenvergleich";
            this.ResumeLayout(false);
        }
    }
}
