/*
 * A result page for the investment questionnaire, built on the shared investment control, that
 * adds a label on top for the investor-type result. fillGUI lets the base fill the page first and
 * then writes the investor-type text, a profile description and a matching image. It then replaces
 * the investment-solution text when the whole investment goes into FENTATIA, and may hide one of
 * the two fund tabs depending on the other fund's share. InitializeComponent only adds the new
 * label and reorders the inherited controls, so it depends on the base having created them.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;

using Common_Base_Calc.Types.Enums;
using EvnoTo.INVEST.Model.Types.Enums;

namespace DrateMex.CustomControls.INVEST
{
    public class ctrlAPMErgebnis : ctrlAPMInvestment 
    {
        private System.ComponentModel.IContainer components;

        public ctrlAPMErgebnis()
        {
            // C# runs the base constructor first, so the inherited group boxes, spinners and tab
            // control already exist when this method calls BeginInit on them.
            InitializeComponent();
        }

        /// <summary>
        /// Because base.fillGUI runs first, anything set below takes precedence over what the base
        /// wrote to the same labels.
        /// </summary>
        public override void fillGUI()
        {
            base.fillGUI();
            // Pass the same true flag and insurance start as the switch below, so the heading and
            // the profile text describe the same investor type.
            this.lblAnlegertyp.Text = getInvestmentFragen().getTextErgebnis(true, getVersicherungsbeginn(), false);

            // Each of the three named investor types sets both the profile text and the image. Any
            // other value falls to default.
            switch( getInvestmentFragen().getAnlegertyp( true, getVersicherungsbeginn() ) )
            {
                case Anlegertyp.SICHERHEITSORIENTIERT:
                    this.lblAPM.Text = "Das sicherheitsorientierte Anlageprofil zielt sowohl auf Kapitalerhalt als auch auf langfristiges Wachstum, " +
                                       "welches in erster Linie durch Wiederanlage der Erträge erreicht wird. Angelegt wird daher überwiegend in Fonds, " +
						               "die zum größten Teil in festverzinsliche Wertpapiere, geldmarktnahe Anlagen und nur zu einem geringen Teil in internationale Aktien investieren."; 
                    // Product FKP gets the "_Torte" image and every other product gets the
                    // "_Kurve" one. The dynamic and balanced cases below follow the same rule.
                    if (getInvestmentData().getProduktauswahl() == Produktauswahl.FKP )
                    {
                        pcbAPM.Image = Common_Core.Util.ResourceHelper.getResourceImage("APM_Sicherheitsorientiert_Torte.jpg");
                    }
                    else
                    {
                        pcbAPM.Image = Common_Core.Util.ResourceHelper.getResourceImage("APM_Sicherheitsorientiert_Kurve.jpg");
                    }
                    break;
                case Anlegertyp.DYNAMISCH:
                    this.lblAPM.Text = "Das dynamische Anlageprofil zielt primär auf eine langfristige Wertsteigerung durch Kapitalwachstum ab. " +
                                       "Die hierfür gewählten Fonds sind überwiegend auf internationale Aktien ausgerichtet, die in ihrer Zusammensetzung und Verteilung auf den einzelnen Märkten " +
						               "und zu unterschiedlichen Zeiten verschieden stark gewichtet sein können. Dabei werden von den Fonds kurzfristige Börsenschwankungen in Kauf genommen.";
                     if (getInvestmentData().getProduktauswahl() == Produktauswahl.FKP )
                     {
                         pcbAPM.Image = Common_Core.Util.ResourceHelper.getResourceImage("APM_Dynamisch_Torte.jpg");
                     }
                     else
                     {
                         pcbAPM.Image = Common_Core.Util.ResourceHelper.getResourceImage("APM_Dynamisch_Kurve.jpg");
                     }
                    break;
                case Anlegertyp.AUSGEWOGEN:
                    this.lblAPM.Text = "Das ausgewogene Anlageprofil verfolgt als Ziel die langfristige Wertsteigerung durch Kapitalwachstum und Wiederanlage der Erträge. Angelegt wird " +
                                       "überwiegend in Fonds, die auf internationale Aktien und festverzinsliche Wertpapiere ausgerichtet sind. Hinzu kommen teilweise Investitionen " +
                                       "der Fonds in geldmarktnahe Anlagen, um auftretende Börsenschwankungen zu reduzieren."; 
                    if (getInvestmentData().getProduktauswahl() == Produktauswahl.FKP)
                    {
                        pcbAPM.Image = Common_Core.Util.ResourceHelper.getResourceImage("APM_Ausgewogen_Torte.jpg");
                    }
                    else
                    {
                        pcbAPM.Image = Common_Core.Util.ResourceHelper.getResourceImage("APM_Ausgewogen_Kurve.jpg");
                    }
                    break;

                // Only the text is replaced here, so pcbAPM keeps whatever image it already had.
                default:
					this.lblAPM.Text = "Das APM besteht aus einer renditeorientierten Komponente (APM A), " +
					                   "die sich überwiegend aus Aktienfonds zusammensetzt, sowie einer " +
					                   "sicherheitsorientierten Komponente (APM B), die überwiegend aus " +
					                   "Rentenfonds besteht.\n" +
					                   "Die Zusammenstellung der zugrundeliegenden Fonds erfolgt durch Beispiel Versicherung " +
					                   "und wird mit dem Ziel abgestimmt, langfristig das mit dem jeweiligen Anlageprofil angestrebte " +
					                   "Anlageziel zu erreichen.";
                    break;
            }
            
            // A FENTATIA share of exactly 1 replaces the Investmentloesung text with a note that the
            // whole investment goes into the FENTATIA fund; any other share leaves the label as it was.
            if( getInvestmentData().getFENTATIAFondsAnteil() == 1 )
            {
                this.lblInvestmentloesung.Text = "Sie wünschen eine Investition zu 100 % in den FENTATIA-Fonds.";
            }

            // Tabs are adjusted only when the product is not FKP and is not GNR with
            // Beitragsvariante S. The null check on getRente() comes before getBeitragsvariante(),
            // so the short-circuit never calls it on null. For example, GNR with variant S skips
            // this block, while GNR with a null Rente enters it.
            if( getInvestmentData().getProduktauswahl() != Produktauswahl.FKP &&
                !(getInvestmentData().getProduktauswahl() == Produktauswahl.GNR && getRente() != null && getRente().getBeitragsvariante() == Beitragsvariante.S) )
            {
                // A fund's tab stays visible only if it was already visible and the other fund's
                // share is below 1; e.g. an APM share of 1 leaves nothing for FENTATIA, so the FENTATIA tab
                // is hidden, while 0.6 keeps it. Visibility is never switched back on here.
                this.ultraTabControl1.Tabs["fentatia"].Visible = this.ultraTabControl1.Tabs["fentatia"].Visible && ( (decimal)naAPMAnteil.Value < 1 );
                // Each tab is tested against the other fund's share. With an APM share of 0.4 and
                // a FENTATIA share of 0.6, both tabs keep their current visibility.
                this.ultraTabControl1.Tabs["apm"].Visible = this.ultraTabControl1.Tabs["apm"].Visible && ( (decimal)neFENTATIAAnteil.Value < 1);
            }
        }

		#region Windows Form Designer generated code

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// components is disposed only when the call comes from Dispose(true) and the field was
			// set. Base disposal runs in both cases.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// BeginInit and SuspendLayout are paired with EndInit and ResumeLayout at the end. Each
		/// SetChildIndex(…, 0) moves that control to the front, so lblAnlegertyp, set last, ends up
		/// frontmost.
		/// </summary>
		private void InitializeComponent()
		{
            this.lblAnlegertyp = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpInvestmentloesung)).BeginInit();
            this.grpInvestmentloesung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpZusatzinformationen)).BeginInit();
            this.grpZusatzinformationen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAPMAnteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.SuspendLayout();
            // 
            // lblAnlegertyp
            // 
            this.lblAnlegertyp.Location = new System.Drawing.Point(9, 25);
            this.lblAnlegertyp.Name = "lblAnlegertyp";
            this.lblAnlegertyp.Size = new System.Drawing.Size(777, 60);
            this.lblAnlegertyp.TabIndex = 14;
            this.lblAnlegertyp.Text = "Sie wünschen eine Kapitalanlage durch Beispiel Versicherung. Diese erfolgt durch das automa" +
                "tische Portfoliomanagement (APM). Eine Kombination mit dem FENTATIA-Fonds ist möglich." +
                "";
            // 
            // ctrlAPMErgebnis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblAnlegertyp);
            this.Name = "ctrlAPMErgebnis";
            this.Controls.SetChildIndex(this.grpInvestmentloesung, 0);
            this.Controls.SetChildIndex(this.grpZusatzinformationen, 0);
            this.Controls.SetChildIndex(this.ctrlAnlegertypBestimmen1, 0);
            this.Controls.SetChildIndex(this.lblAnlegertyp, 0);
            ((System.ComponentModel.ISupportInitialize)(this.grpInvestmentloesung)).EndInit();
            this.grpInvestmentloesung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpZusatzinformationen)).EndInit();
            this.grpZusatzinformationen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAPMAnteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion

        /// <summary>
        /// Created with placeholder text in InitializeComponent and overwritten on every fillGUI
        /// call.
        /// </summary>
        private UltraLabel lblAnlegertyp;
     }
}
