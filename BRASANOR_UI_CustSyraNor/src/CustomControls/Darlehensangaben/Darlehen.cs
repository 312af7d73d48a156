/*
 * Shows and edits one loan model's payout percentage, nominal and effective interest rates,
 * interest fixation years, rate after fixation and payment frequency. The constructor builds the
 * layout and, when an application context exists, fills the payment frequency list. Assigning
 * DarlehensAngaben stores the model and calls fillGUI, which copies the model's values into the
 * inputs while the updating flag is set. Each input's Validated handler sets negative values to
 * zero, caps the fixation years at Laufzeit and writes the result back to the model. Laufzeit and
 * IstFirmenkunde only take effect once a model has been assigned.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.Components.Input;

using Tool_Core.BRASANOR.Model.SzenarioDaten;

using Common_UI.ApplicationImplementation.Base;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using Common_Base.Enums;
using Common_Base.Config;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

using Tool_Core.BRASANOR.Calc;

namespace BRASANOR_UI_CustSyraNor.CustomControls.Darlehensangaben
{
	public partial class Darlehen : UIBasisControl
    {
        /// <summary>
        /// The loan model being edited; it stays null until DarlehensAngaben gets a non-null value,
        /// and fillGUI and every handler dereference it, so it must be set before they run.
        /// </summary>
        Tool_Core.BRASANOR.Model.SzenarioDaten.Darlehen mDarlehen;
		
		// flag for asynchronous changes
        private bool updating = false;
		
		// show the controls / allow for editing
		private bool mEditable = true;

        /// <summary>
        /// Upper bound for the fixation years and the value they are compared with to enable or
        /// disable the rate after fixation.
        /// </summary>
        private int mLaufzeit = 0;

        private bool mIstFirmenKunde = false;

        private Common_UI.ButtonControls.InfoButton infoEffektiverJahreszins;
        private UltraLabel lblZahlungsweise;
        private UltraComboEditor cmbZahlungsweise;
        private UltraLabel label11;
        protected PercentageInput neZinssatzNachFestschreibung;
        private UltraLabel label10;
        private UltraLabel label9;
        protected IntegerInput neZinssatzFestJahre;
        private UltraLabel label8;
        private UltraLabel label7;
        protected PercentageInput neZinssatzEffektiv;
        protected PercentageInput neZinssatzNominal;
        private UltraLabel Auszahlungsbetrag;
        protected PercentageInput neAuszahlungProzent;
        private BindingSource bindingZahlungsweise;


        /// <summary>
        /// Without an application context the payment frequency list stays empty.
        /// </summary>
        public Darlehen()
		{
			// The InitializeComponent() call is required for Windows Forms designer support.
			InitializeComponent();
			
			// create data bindings
			if (AppContextProvider.getApplicationContext() != null) {
                customInitialization();
			}
		}

        private void customInitialization()
        {
            // Keeps the combo value assignment below from reaching the handler, which would write
            // to a model that is still null.
            updating = true;
            
            // make sure there is an AppContext
            if (AppContextProvider.getApplicationContext() == null) {
                return;
            }

            // Zahlungsweise
            KeyValuePairJN<Enum, String> ELpair = new KeyValuePairJN<Enum, String>(Zahlungsweise.MONATLICH, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.MONATLICH).getText());
            // The combo's ValueMember is Key, so its Value is the enum itself and its
            // DisplayMember shows the text.
            bindingZahlungsweise.Add(ELpair);
            ELpair = new KeyValuePairJN<Enum, String>(Zahlungsweise.QUARTALSWEISE, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.QUARTALSWEISE).getText());
            bindingZahlungsweise.Add(ELpair);
            ELpair = new KeyValuePairJN<Enum, String>(Zahlungsweise.HALBJAEHRLICH, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.HALBJAEHRLICH).getText());
            bindingZahlungsweise.Add(ELpair);
            ELpair = new KeyValuePairJN<Enum, String>(Zahlungsweise.JAEHRLICH, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.JAEHRLICH).getText());
            bindingZahlungsweise.Add(ELpair);

            cmbZahlungsweise.Value = Zahlungsweise.MONATLICH;

            updating = false;

        }

        // Laufzeit als Member für die Validierung der Festschreibung
        public int Laufzeit
        {
            get
            {
                return this.mLaufzeit;
            }
            set
            {
                // Ignored without a model, so setting Laufzeit before DarlehensAngaben leaves it
                // at 0.
                if (DarlehensAngaben == null)
                    return;

                this.mLaufzeit = value;
                fillGUI();
            }
        }

		/**
		 * change if the element shall be editable or not 
		 **/
		public bool DarlehenEditable {
			// Setting this value updates the inputs' read-only state and the combo at once.
			get {
				return this.mEditable;
			}
			set {
				mEditable = value;
				this.changeEditable();
			}
		}

        public bool IstFirmenkunde
        {
            get
            {
                return this.mIstFirmenKunde;
            }
            set
            {
                // Without a model, the value is dropped; otherwise it is stored and the display is
                // refreshed.
                if (DarlehensAngaben == null)
                    return;

                mIstFirmenKunde = value;
              fillGUI();
            }
        }
		
		

        public Tool_Core.BRASANOR.Model.SzenarioDaten.Darlehen DarlehensAngaben {
			get {
                return this.mDarlehen;
			}
			set {
				
				// A null assignment keeps the previous model and does not refresh.
				if (value == null)
					return;
					
				this.mDarlehen = value;
			    this.fillGUI();
			}
		}

        public override void fillGUI()
        {
            // Prevents re-entry and stops the setters below from raising handlers that would write
            // the same values back.
            if (updating)
                return;

			updating = true;


            // The label mentions repayment only for annuity loans.
            if ((mDarlehen.getDarlehensart() == Calc_AnnuitaetenDarlehen.Darlehensart.Annuitaetendarlehen))
               lblZahlungsweise.Text = "Zahlungsweise (Zins und Tilgung)";
            else
                lblZahlungsweise.Text = "Zahlungsweise (Zins)";
           
            neAuszahlungProzent.Value = mDarlehen.getAuszahlung();
            neZinssatzNominal.Value = mDarlehen.getZinssatzNominal();
            neZinssatzEffektiv.Value = mDarlehen.getZinssatzEffektiv();
                 
            neZinssatzFestJahre.Value = mDarlehen.getFestschreibungZinsSatzJahre();
            neZinssatzNachFestschreibung.Value = mDarlehen.getZinssatzNachFestschreibung();

            // Zinssatz nach Festschreibung abhängig von Festschreibung deaktivieren
            if (mLaufzeit == mDarlehen.getFestschreibungZinsSatzJahre())
            {
                // When the fixation covers the whole term there is no later rate: with Laufzeit 10
                // and 10 fixation years the field is disabled, with 5 years it is enabled.
                neZinssatzNachFestschreibung.Enabled = false;
            }
            else
            {
                neZinssatzNachFestschreibung.Enabled = true;        
            }

             
            cmbZahlungsweise.Value = mDarlehen.getZahlungsweise();

            updating = false;
        }

		
		/// <summary>
		/// Input fields become read-only, while the combo is disabled, because it has no read-only
		/// state here.
		/// </summary>
		private void changeEditable() {
            neAuszahlungProzent.ReadOnly = !this.mEditable;
            neZinssatzNominal.ReadOnly = !this.mEditable;
            neZinssatzEffektiv.ReadOnly = !this.mEditable;
            
            neZinssatzFestJahre.ReadOnly = !this.mEditable;
            neZinssatzNachFestschreibung.ReadOnly = !this.mEditable;
            
			cmbZahlungsweise.Enabled = this.mEditable;
		}

        /// <summary>
        /// Bound to Validated, so it runs when focus leaves the field, not on every keystroke;
        /// MinValue allows negatives, so they are set to 0 here before the model is updated.
        /// </summary>
        private void neAuszahlungProzent_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            decimal test = (decimal)neAuszahlungProzent.Value;
            if (test< 0)
                this.neAuszahlungProzent.Value = 0;

            mDarlehen.setAuszahlung((decimal)this.neAuszahlungProzent.Value );

        }

        private void neZinssatzNominal_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            decimal test = (decimal)neZinssatzNominal.Value;
            if (test < 0)
                this.neZinssatzNominal.Value = 0;
            mDarlehen.setZinssatzNominal((decimal)this.neZinssatzNominal.Value);

        }

        private void neZinssatzEffektiv_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            decimal test = (decimal)neZinssatzEffektiv.Value;
            if (test < 0)
                this.neZinssatzEffektiv.Value = 0;
            mDarlehen.setZinssatzEffektiv((decimal)this.neZinssatzEffektiv.Value);

        }

        private void neZinssatzFestJahre_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // Both checks use the value as entered: with Laufzeit 10, entering 15 stores 10 and
            // entering -3 stores 0.
            int test = (int)neZinssatzFestJahre.Value;

            if (test > Laufzeit)
                this.neZinssatzFestJahre.Value = Laufzeit;

            if (test < 0 )
                this.neZinssatzFestJahre.Value = 0;
            
            mDarlehen.setFestschreibungZinsSatzJahre((int)this.neZinssatzFestJahre.Value);
        }

        private void neZinssatzNachFestschreibung_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;
            decimal test = (decimal)neZinssatzNachFestschreibung.Value;

            if (test < 0)
                this.neZinssatzNachFestschreibung.Value = 0;

            mDarlehen.setZinssatzNachFestschreibung((decimal)this.neZinssatzNachFestschreibung.Value);
            
        }


        private void cmbZahlungsweise_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            // Value is null when the text matches no item; the cast works because every item's Key
            // is a Zahlungsweise.
            if (cmbZahlungsweise.Value!=null)
                mDarlehen.setZahlungsweise((Zahlungsweise)cmbZahlungsweise.Value);
        }


        /// <summary>
        /// Marks the nominal rate and the rate after fixation as mandatory through their Tag; the
        /// background color is applied only when an application context exists.
        /// </summary>
        public void setMandatory()
        {
            // mandatory farbig hinterlegen

            neZinssatzNominal.Tag = "inputMandatory";
            neZinssatzNachFestschreibung.Tag = "inputMandatory";


            if (AppContextProvider.getApplicationContext() != null)
            {
                // set correct colors on every mandatory element
                neZinssatzNominal.BackColor = (Color)ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
                neZinssatzNachFestschreibung.BackColor = (Color)ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
            }

        }

        private void infoEffektiverJahreszins_Click(object sender, EventArgs e)
        {
            // Opens the info box for the effective annual rate, passing a lookup key, a title and
            // a heading.
            this.openInfoBox("InfoFinanzierungsdatenEffektivzins", "effektiver Jahreszins", "Hinweis");
        }



    }
}
