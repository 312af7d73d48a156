/*
 * Adapts the inherited evaluation control: the constructor builds the designer controls, swaps the
 * tables tab content for an AuswertungTabellenFPR, then colors the three extra checkboxes black.
 * initAuswertung runs the base setup, then sets the document name and a new TXTextGenReport as
 * text generator.
 */
using System.Collections.Generic;

using Common_UI;
using Tool_Core;
using Tool_Print.FPR.Print;
using Common_Print.Interfaces;

namespace Tool_UI.FPR.ApplicationControls
{
    public partial class Auswertung :Common_UI.ApplicationControls.Auswertung
    {
        public Auswertung()
            : base()
        {
            // Creates the three checkboxes, so the ForeColor assignments below must run after
            // this.
            InitializeComponent();

            loadCustomAuswertung();

			// Jede Checkbox auf dem Tab 'Inhalte' der Auswertung
			// bekommt die Farbe schwarz zugewiesen.
			this.chkBasisrente.ForeColor = System.Drawing.Color.Black;
			this.chkRenditevergleich.ForeColor = System.Drawing.Color.Black;
			this.chkBreakEvenAlter.ForeColor = System.Drawing.Color.Black;
        }

        protected override void initAuswertung()
        {
            base.initAuswertung();   
            // Surname "Muster" and first name "Anna" give "Muster_Anna50Plus-Rechner".
            this.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname() + "50Plus-Rechner";
            this.TextGenerator = getTXTextGenReport();
  
          }


        private TXTextGenReport getTXTextGenReport()
        {
            TXTextGenReport textGen = null;

            textGen = new TXTextGenReport();

            return textGen;
        }

        private void loadCustomAuswertung()
        {
            // Removing the old control first leaves the new one as the only content docked in the
            // tab.
            this.utabTabellen.Controls.Remove(this.auswertungTabellen1);           

            this.auswertungTabellen1 = new Tool_UI.FPR.Auswertung.AuswertungTabellenFPR();
            this.auswertungTabellen1.Dock = System.Windows.Forms.DockStyle.Fill;                
            this.utabTabellen.Controls.Add(this.auswertungTabellen1);
            setVisualStyle();
        }        
    }
}
