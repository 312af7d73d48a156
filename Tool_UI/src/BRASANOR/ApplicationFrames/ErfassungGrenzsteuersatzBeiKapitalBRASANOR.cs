/*
 * Displays a marginal tax rate for capital payouts for clients with a BRASANOR scenario, extending
 * a shared capture frame. Its setGrenzsteuersatz override picks the label text and the rate shown
 * in neGrenzsteuersatz from the client's general tax data and the scenario's income data,
 * depending on whether rdbJA is checked. Dispose releases the designer container before handing
 * off to the base class.
 */
using System.ComponentModel;
using System.Resources;
using Infragistics.Win;
using Infragistics.Win.FormattedLinkLabel;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using Tool_Core.BRASANOR.Model;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
namespace Tool_UI.BRASANOR.ApplicationFrames
{
	/// <summary>
	/// Summary description for ErfassungGrenzsteuersatzBeiKapitalBRASANOR.
	/// </summary>
	public class ErfassungGrenzsteuersatzBeiKapitalBRASANOR : 
		Common_UI.ApplicationFrames.ErfassungGrenzsteuersatzBeiKapital
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

        protected override void setGrenzsteuersatz()
        {
            // Computed up front from the client even when a stored rate ends up being shown; it is
            // used whenever the income data says the current rate is to be calculated.
            decimal value = Common_Core.Util.SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
            // Cast assumes the client's scenario is a BRASANORSzenario; any other scenario type
            // throws InvalidCastException here.
            BRASANORSzenario selbstrisiko = (BRASANORSzenario)Kunde.getSzenario();
            if (rdbJA.Checked == true)
            {
                lblGrenzsteuersatz.Text = "angepasster Steuersatz";
               
                // With rdbJA checked, a rate entered individually for capital payouts takes
                // precedence; only without one does the code fall back to the same
                // calculated-or-overwritten choice as the other branch.
                if (Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzKapitalauszahlungEingegeben() == true)
                {
                    neGrenzsteuersatz.Value = Kunde.getSteuerdatenAllgemein().getGrenzsteuersatzKapitalauszahlungIndividuell();
                }
                else
                {
                    if (selbstrisiko.getBRASANOREinkommensdaten().isGrenzsteuersatzHeuteBerechnen() == true)
                    {
                        neGrenzsteuersatz.Value = value;
                    }
                    else
                    {
                        neGrenzsteuersatz.Value = selbstrisiko.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben();
                    }
                }
            }
            else
            {
                // Unchecked, any individually entered payout rate is ignored.
                lblGrenzsteuersatz.Text = "kalkulierter Steuersatz";

                if (selbstrisiko.getBRASANOREinkommensdaten().isGrenzsteuersatzHeuteBerechnen() == true)
                {
                    neGrenzsteuersatz.Value = value;
                }
                else
                {
                    neGrenzsteuersatz.Value = selbstrisiko.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben();
                }           
            }                      
        }

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Owned components are released only on an explicit dispose (disposing true), not
			// during finalization; the base class is called in both cases.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Text = "ErfassungGrenzsteuersatzBeiKapitalBRASANOR";
		}
		#endregion

		public ErfassungGrenzsteuersatzBeiKapitalBRASANOR()
		{
		
		}
	}
}
