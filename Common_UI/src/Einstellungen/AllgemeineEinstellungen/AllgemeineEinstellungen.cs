/*
 * Shows and edits an AllgemeineDaten object: the Bundesland and four yearly rates for salary,
 * private health insurance, inflation and statutory pension. The constructor fills the Bundesland
 * combo box in alphabetical order and shows each info button according to the UI settings.
 * setValues then stores the data object, can lock the editors, and copies the values into them
 * through fillGUI. Each editor's Validated handler writes its value back to the data object, and
 * three of them first clamp it to a range and then call fillGUI so the editor shows the stored
 * value.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Basisdaten;
using EvraRia.Collection;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Zusatzinformationen;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;


namespace Common_UI.Einstellungen.AllgemeineEinstellungen
{
	public partial class AllgemeineEinstellungen : UIBasisControl
	{
        /// <summary>
        /// Data object read by fillGUI and written by every change handler. It stays null until
        /// setValues or the AllgemeineDaten setter assigns it, and fillGUI needs it set.
        /// </summary>
        private AllgemeineDaten allgemeineDaten;

        protected Common_UI.Components.Input.PercentageInput neGehaltssteigerung;
        protected Infragistics.Win.Misc.UltraLabel Label16;
        protected Infragistics.Win.Misc.UltraLabel Label8;
        protected Common_UI.Components.Input.PercentageInput neInflationsrate;
        protected Infragistics.Win.Misc.UltraLabel Label6;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbBundeslaender;
        protected Common_UI.Components.Input.PercentageInput neSteigerungPrivateKV;
        protected Infragistics.Win.Misc.UltraLabel label1;
        public Common_UI.Components.Input.PercentageInput neErwarteteRentensteigerungGRV;
        public Infragistics.Win.Misc.UltraLabel Label3;
        public Infragistics.Win.Misc.UltraPanel pnlRentensteigerung;
        public Infragistics.Win.Misc.UltraPanel pnlInflation;
        public Infragistics.Win.Misc.UltraPanel pnlSteigerungPrivateKV;
        private Common_UI.ButtonControls.InfoButton btnDetailInfoInflation;
        private Common_UI.ButtonControls.InfoButton btnDetailInfoGehaltssteigerung;
        private Common_UI.ButtonControls.InfoButton btnDetailInfoRentensteigerung;
        public Infragistics.Win.Misc.UltraPanel pnlGehaltssteigerung;
        private BindingSource bindingBundesland;
		
		/// <summary>
		/// Constructor mit Initialization
		/// </summary>
		public AllgemeineEinstellungen()
		{
			InitializeComponent();
			
			if (DesignMode)
	            return;

	        // Without an application context, all config lookups below are skipped. The info
	        // buttons keep their designer visibility, the Bundesland list stays empty and no key
	        // handler is registered.
	        if (AppContextProvider.getApplicationContext() == null)
		        return;

		    this.btnDetailInfoGehaltssteigerung.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ShowInfoGehaltssteigerung();
		    this.btnDetailInfoInflation.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ShowInfoInflation();
		    this.btnDetailInfoRentensteigerung.Visible = ConfigManager.getInstance().getApplicationSettings().getUiSettings().isAllgEinst_ShowInfoRentensteigerung();
			CustomInitialization();
			registerKeyEventHandler(this);
		}
		
		
        /// <summary>
        /// Orders the Bundesland entries by display text: the SortedList is keyed on Value, so the
        /// entries reach the binding source and the combo alphabetically. Two entries with the same
        /// text would make SortedList.Add throw an ArgumentException.
        /// </summary>
        private void CustomInitialization()
        {
            SortedList<string, KeyValuePairJN<Enum, string>> sortedList = new SortedList<string, KeyValuePairJN<Enum, string>>();
            foreach (KeyValuePairJN<Enum, string> kJn in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Bundesland)))
            {
                sortedList.Add(kJn.Value, kJn);
            }
            foreach (KeyValuePair<string, KeyValuePairJN<Enum, string>> kkJn in sortedList)
            {
                this.bindingBundesland.Add(kkJn.Value);
            }
        }

		/// <summary>
		/// AllgemeineEinstellungen für Binding
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public AllgemeineDaten AllgemeineDaten
		{
			get
			{
				return allgemeineDaten;
			}
			set
			{
				allgemeineDaten = value;
			}
		}
		
		/// <summary>
		/// Setzt die Parameter und füllt die GUI
		/// </summary>
		/// <param name="allgemeineDaten1">AllgemeineDaten</param>
		/// <param name="isReadOnly">Gibt an, ob Werte nur anzeigbar sind</param>
		public void setValues(AllgemeineDaten allgemeineDaten1, bool isReadOnly)
		{
            if (DesignMode)
                return;

            if (AppContextProvider.getApplicationContext() == null)
                return;

			// Must be assigned before fillGUI, which reads every shown value from this object.
			AllgemeineDaten = allgemeineDaten1;

			// Only true locks the editors; false leaves them in whatever state they already have.
			if (isReadOnly)
			{
				setControlsReadOnly(this, true);
			}

			fillGUI();
		}
		
		/// <summary>
		/// Setzt die Controls auf Readonly
		/// </summary>
		/// <param name="control">PAreameter auf welchem Control aufgerufen werden soll</param>
		/// <param name="isReadOnly">
		///  True, wenn die Controls schreibgeschützt sein sollen; sonst bleiben sie unverändert.
		/// </param>
		private void setControlsReadOnly(Control control, bool isReadOnly)
		{
			if (isReadOnly)
			{
				// Walks the control tree recursively, so editors nested in the panels are reached.
				// Numeric, currency and combo editors become read-only and radio buttons are disabled.
				// Any other control is searched for children.
				foreach (Control control1 in control.Controls)
				{
					if (control1 is UltraNumericEditor)
						((UltraNumericEditor) control1).ReadOnly = isReadOnly;
					else if (control1 is UltraCurrencyEditor)
						((UltraCurrencyEditor) control1).ReadOnly = isReadOnly;
					else if (control1 is UltraComboEditor)
						((UltraComboEditor) control1).ReadOnly = isReadOnly;
					else if (control1 is RadioButton)
						control1.Enabled = !isReadOnly;
					else
						setControlsReadOnly(control1, isReadOnly);
				}
			}
		}

		/// <summary>
		/// GUI mit Inhalt des Bindungsobjektes füllen
		/// </summary>
		public override void fillGUI()
		{
            if (DesignMode)
                return;

            // Because ValueMember is Key, the combo's Value is the Bundesland enum, so this
            // selects the matching entry. Changing it can raise the combo's ValueChanged handler,
            // which writes the same Bundesland back to the data object.
            cbBundeslaender.Value = allgemeineDaten.getBundesland();
            neGehaltssteigerung.Value = allgemeineDaten.getGehaltsSteigerung();
            neSteigerungPrivateKV.Value = allgemeineDaten.getSteigerungPrivateKrankenversicherung();
            neInflationsrate.Value = allgemeineDaten.getInflation();
            neErwarteteRentensteigerungGRV.Value = allgemeineDaten.getSteigerungGesetzlicheRente();
		}

		/// <summary>
		/// Stores the entered value unchanged and does not refresh the GUI. Its range comes only
		/// from the editor's own limits, unlike the other rate handlers.
		/// </summary>
		private void neGehaltssteigerung_Validated(object sender, EventArgs e)
		{
			allgemeineDaten.setGehaltsSteigerung((decimal)neGehaltssteigerung.Value);
        }

		private void neSteigerungPrivateKV_Validated(object sender, EventArgs e)
		{
			decimal steigerung = (decimal)neSteigerungPrivateKV.Value;
			
			// Negative values become 0 without a notice. Values above 0.2 show a notice and are
			// capped, so 0.25 is stored as 0.2. The fillGUI call at the end then shows the stored
			// value in the editor.
			if ( steigerung < 0) 
			{
				allgemeineDaten.setSteigerungPrivateKrankenversicherung(0);
			}
			else if (steigerung > (decimal)0.2) 
			{
				CustomMessageBox custMsg = new CustomMessageBox("Die Steigerung privater Krankenversicherungsbeiträge pro Jahr darf 20% nicht übersteigen.", "Hinweis");
				custMsg.ShowDialog();
				allgemeineDaten.setSteigerungPrivateKrankenversicherung((decimal) 0.2);
			}
			else
			{
				allgemeineDaten.setSteigerungPrivateKrankenversicherung(steigerung);
			}
			fillGUI();
        }

		private void neInflationsrate_Validated(object sender, EventArgs e)
		{
			decimal inflation = (decimal)neInflationsrate.Value;
			
			// Both bounds show the same notice. For example, -0.01 is stored as 0 and 0.09 as
			// 0.07, while anything from 0 to 0.07 is stored unchanged.
			if ( inflation < 0) 
			{
				CustomMessageBox custMsg = new CustomMessageBox("Bitte geben Sie eine Inflationsrate von 0% bis 7% vor.", "Hinweis");
				custMsg.ShowDialog();
				allgemeineDaten.setInflation(0);
			}
			else if (inflation > (decimal)0.07) 
			{
				CustomMessageBox custMsg = new CustomMessageBox("Bitte geben Sie eine Inflationsrate von 0% bis 7% vor.", "Hinweis");
				custMsg.ShowDialog();
				allgemeineDaten.setInflation((decimal)0.07);
			}
			else
			{
				allgemeineDaten.setInflation(inflation);
			}
			fillGUI();
		}

		private void neErwarteteRentensteigerungGRV_Validated(object sender, EventArgs e)
		{
			decimal _erwarteteRentenSteigerungGRV = (decimal)neErwarteteRentensteigerungGRV.Value;

			// Same rule as the health insurance rate: negatives become 0 silently, and values
			// above 0.2 are capped at 0.2 after a notice.
			if ( _erwarteteRentenSteigerungGRV < 0) 
			{
				allgemeineDaten.setSteigerungGesetzlicheRente(0);
			}
			else if (_erwarteteRentenSteigerungGRV > (decimal)0.2) 
			{
				CustomMessageBox custMsg = new CustomMessageBox("Die erwartete Rentensteigerung der gesetzlichen Rente pro Jahr darf 20% nicht übersteigen.", "Hinweis");
				custMsg.ShowDialog();
				allgemeineDaten.setSteigerungGesetzlicheRente((decimal) 0.2);
			}
			else
			{
				allgemeineDaten.setSteigerungGesetzlicheRente(_erwarteteRentenSteigerungGRV);
			}
			fillGUI();
		}
		
		private void cbBundeslaender_SelectedIndexChanged(object sender, EventArgs e)
		{
			// The handler can fire before setValues assigns the data object, and then there is
			// nothing to update.
			if (allgemeineDaten == null)
				return;

            // Value holds the Key of the selected pair, an Enum unboxed here as Bundesland. The
            // cast needs an entry from the list to be selected.
            Bundesland bundesland = (Bundesland)cbBundeslaender.Value;
			allgemeineDaten.setBundesland(bundesland);
            
		}

        /// <summary>
        /// Opens the salary info dialog modally. The button is visible only when the UI settings
        /// enable it, as read in the constructor.
        /// </summary>
        private void btnDetailInfoGehaltssteigerung_Click(object sender, EventArgs e)
        {
            DetailInfoLoehne DIL = new DetailInfoLoehne();
            DIL.ShowDialog();
        }

        /// <summary>
        /// Opens the inflation info dialog modally. Its visibility also comes from the UI settings.
        /// </summary>
        private void btnDetailInfoInflation_Click(object sender, EventArgs e)
        {
            DetailInfoInflation DIL = new DetailInfoInflation();
            DIL.ShowDialog();
        }

        /// <summary>
        /// Opens the statutory pension info dialog modally. Its visibility also comes from the UI
        /// settings.
        /// </summary>
        private void btnDetailInfoRentensteigerung_Click(object sender, EventArgs e)
        {
            DetailInfoEntwicklungGRV DIL = new DetailInfoEntwicklungGRV();
            DIL.ShowDialog();
        }
    }
}
