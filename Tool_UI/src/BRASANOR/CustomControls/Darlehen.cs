/*
 * A WinForms user control that shows one loan from the scenario model and writes user edits
 * straight back into it. A loan must first be assigned through DarlehensAngaben; after that,
 * setting Laufzeit or IstFirmenkunde redraws the control through fillGUI, while before it those
 * setters return without storing anything. The updating flag is shared by customInitialization,
 * fillGUI and the edit handlers, so values that code pushes into the editors are not written back
 * into the model. Each numeric handler runs on Validated, after focus leaves the editor, and turns
 * negative input into zero before calling the model setter.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.BRASANOR.Calc;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Common_UI.ButtonControls;

namespace Tool_UI.BRASANOR.CustomControls
{
	/// <summary>
	/// Dieses Control zeigt alle relevanten Elemente zu einem Darlehen in einer GroupBox 
	/// </summary>
	public partial class Darlehen : UIBasisControl
	{
		#region Objekte

		/// <summary>
		/// das zugehörige Darlehen</summary>
		private Tool_Core.BRASANOR.Model.SzenarioDaten.Darlehen darlehen;

		#endregion

		#region Attribute

		/// <summary>
		/// Flag für Locking </summary>
		private bool updating;

		/// <summary>
		/// Flag, das angibt, ob das Darlehen editiert werden kann </summary>
		private bool editable = true;

		/// <summary>
		/// aktuelle Laufzeit (wird vom Parent-UserControl gelesen) notwendig für die Prüfung der Eingaben in diesem UserControl</summary>
		private int laufzeit;
		
		/// <summary>
		/// Flag, das angibt, ob die Firmenkunde oder nicht</summary>
		private bool istFirmenKunde;

		private UltraGroupBox grpDarlehen;
		private UltraLabel label11;
		private UltraLabel label10;
		private UltraLabel label9;
		private UltraLabel label8;
		private UltraLabel label7;
		private UltraLabel label6;
		private UltraLabel lblZahlungsweise;
		private UltraComboEditor cmbZahlungsweise;
		protected PercentageInput neZinssatzNachFestschreibung;
		protected PercentageInput neZinssatzNominal;
		protected PercentageInput neZinssatzEffektiv;
		protected PercentageInput neAuszahlungProzent;
		protected IntegerInput neZinssatzFestJahre;
		private UltraLabel lblTilgungssatz;
		protected PercentageInput neTilgungssatz;
		private BindingSource bindingZahlungsweise;
		private InfoButton infoFirmenKunde;
		#endregion Attribute

		/// <summary>
		/// Constructor
		/// </summary>
		public Darlehen()
		{
			InitializeComponent();

			// Without an application context the payment-mode list stays empty and no default
			// selection is made.
			if (AppContextProvider.getApplicationContext() != null)
			{
				customInitialization();
			}
		}

		#region Initialisierungen
		/// <summary>
		/// Initialisierung der Controls auf der Form
		/// </summary>
		private void customInitialization()
		{
			// Setting cmbZahlungsweise.Value below raises ValueChanged, and darlehen is still null
			// here, so without this flag the handler would call setZahlungsweise on null.
			updating = true;

			// Combobox-Werte ermitteln
			var kV = new KeyValuePairJN<System.Enum, String>(Zahlungsweise.JAEHRLICH, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.JAEHRLICH).getText());
			// Each entry binds the enum value as Key (ValueMember) and its text as Value
			// (DisplayMember), so cmbZahlungsweise.Value returns the Zahlungsweise itself, which
			// the handler casts back. The order of the Add calls is the order in the drop-down.
			bindingZahlungsweise.Add(kV);

			kV = new KeyValuePairJN<System.Enum, string>(Zahlungsweise.HALBJAEHRLICH, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.HALBJAEHRLICH).getText());
			bindingZahlungsweise.Add(kV);

			kV = new KeyValuePairJN<System.Enum, string>(Zahlungsweise.QUARTAL, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.QUARTAL).getText());
			bindingZahlungsweise.Add(kV);

			kV = new KeyValuePairJN<System.Enum, string>(Zahlungsweise.MONATLICH, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.MONATLICH).getText());
			bindingZahlungsweise.Add(kV);

			this.cmbZahlungsweise.Value = Zahlungsweise.JAEHRLICH;
			
			updating = false;
		}
		#endregion Initialisierungen

		#region Properties
		/// <summary>
		/// Gets and Sets die aktuelle Laufzeit 
		/// </summary>
		public int Laufzeit
		{
			get { return this.laufzeit; }
			set
			{
				// A value set before a loan is assigned is dropped, not kept for later, so callers
				// must assign DarlehensAngaben first; the guard also keeps fillGUI from
				// dereferencing a null loan.
				if (this.DarlehensAngaben == null)
					return;
				this.laufzeit = value;
				this.fillGUI();
			}
		}

	  
        /// <summary>
        /// Gets and Sets ob das Darlehen editiert werden kann  
        /// </summary>
        public bool DarlehenEditable
        {
            get { return editable; }
            // neTilgungssatz is not touched here and keeps its designer setting of ReadOnly =
            // true.
            set { editable = value; changeEditable(); }
        }

		/// <summary>
		/// Gets and Sets ob es sich um einen Firmenkunden handelt  
		/// </summary>
		public bool IstFirmenkunde
		{
			get { return istFirmenKunde; }
			set
			{
				if (this.DarlehensAngaben == null)
					return;
				istFirmenKunde = value;
				this.fillGUI();
			}
		}

		/// <summary>
		/// Gets and Sets das Darlehen
		/// </summary>
		public Tool_Core.BRASANOR.Model.SzenarioDaten.Darlehen DarlehensAngaben
		{ 
			get { return this.darlehen; }
            set 
            {
                // Assigning null is ignored, so the previously assigned loan stays shown and
                // bound.
                if (value == null) return;
				 this.darlehen = value; this.fillGUI(); 
            }
		}
		#endregion Properties

		#region Fill and Change GUI
		/// <summary>
		/// Füllen der Oberfläche mit den Daten aus dem Darlehen 
		/// </summary>
		public override void fillGUI()
		{
			// Returning when updating is already set skips a redraw requested during
			// customInitialization or from inside a handler, and setting it stops the combo box
			// ValueChanged raised below from writing back into the model.
			if (updating == true) return;
			updating = true;

			// Only the annuity type shows and refreshes the first-year repayment rate; every other
			// type is labelled as a fixed loan, and its repayment editor is hidden without being
			// refreshed.
			if (this.darlehen.getDarlehensart() == Calc_AnnuitaetenDarlehen.Darlehensart.ANNUITAETENDARLEHEN)
			{
				this.grpDarlehen.Text = "Annuitätendarlehen";
				this.lblZahlungsweise.Text = "Zahlungsweise (Zins und Tilgung)";
				this.lblTilgungssatz.Visible = true;
				this.neTilgungssatz.Visible = true;
				this.neTilgungssatz.Value = darlehen.getDarlehensangabe().getTilgungsSatzBeginnJahr();
				
			}
			else
			{
				this.lblTilgungssatz.Visible = false;
				this.neTilgungssatz.Visible = false;
				this.grpDarlehen.Text = "Festdarlehen mit Rentenversicherung";
				this.lblZahlungsweise.Text = "Zahlungsweise (Zins)";
			}
			
			
			this.neAuszahlungProzent.Value = this.darlehen.getAuszahlung();
			this.neZinssatzNominal.Value = this.darlehen.getZinssatzNominal();
			this.neZinssatzEffektiv.Value = this.darlehen.getZinssatzEffektiv();
			this.neZinssatzFestJahre.Value = this.darlehen.getFestschreibungZinsSatzJahre();
			this.neZinssatzNachFestschreibung.Value = this.darlehen.getZinssatzNachFestschreibung();
			
			// When the fixed-rate period covers the whole term, for example Laufzeit 10 and 10
			// fixed years, the rate after fixation is disabled; with 5 fixed years it stays
			// enabled. laufzeit is 0 until Laufzeit is set.
			if (laufzeit == this.darlehen.getFestschreibungZinsSatzJahre())
			{
				this.neZinssatzNachFestschreibung.Enabled = false;
			}
			else
			{
				this.neZinssatzNachFestschreibung.Enabled = true;
			}

			cmbZahlungsweise.Value = this.darlehen.getZahlungsweise();
            // The effective-rate hint button is shown only when IstFirmenkunde is false.
            this.infoFirmenKunde.Visible = !IstFirmenkunde;

			updating = false;
		}

		/// <summary>
        /// Setzt die Eingabefelder abhängig vom Flag editable editierbar oder schreibgeschützt 
		/// </summary>
		private void changeEditable()
        {
            this.neAuszahlungProzent.ReadOnly = !editable;
			this.neZinssatzNominal.ReadOnly = !editable;
			this.neZinssatzEffektiv.ReadOnly = !editable;
			this.neZinssatzFestJahre.ReadOnly = !editable;
			this.neZinssatzNachFestschreibung.ReadOnly = !editable;
			this.cmbZahlungsweise.Enabled = editable;
        }
        #endregion Fill and Change GUI        
        #region Change und Lost Focus Events
		private void neAuszahlungProzent_ValueChanged(object sender, EventArgs e)
		{
			if (updating == true) return;
			// The designer sets MinValue to int.MinValue, so a negative entry can be typed: -3 is
			// replaced by 0 and 0 is stored.
			if ((decimal)neAuszahlungProzent.Value < 0)
				neAuszahlungProzent.Value = 0;
			this.darlehen.setAuszahlung((decimal)neAuszahlungProzent.Value);
		}

		private void neZinssatzNominal_ValueChanged(object sender, EventArgs e)
		{
			if (updating == true) return;
			if ((decimal)neZinssatzNominal.Value < 0)
				neZinssatzNominal.Value = 0;
			this.darlehen.setZinssatzNominal((decimal)neZinssatzNominal.Value);
		}
		
		private void neZinssatzEffektiv_ValueChanged(object sender, EventArgs e)
		{
			if (updating == true)return;
			if ((decimal)neZinssatzEffektiv.Value < 0)
				neZinssatzEffektiv.Value = 0;
			this.darlehen.setZinssatzEffektiv((decimal)neZinssatzEffektiv.Value);
		}

		private void neZinssatzFestJahre_ValueChanged(object sender, EventArgs e)
		{
			if (updating == true) return;
			// The upper bound is checked first: with Laufzeit 8, an entry of 12 becomes 8, and -2
			// becomes 0. The enabled state of the rate after fixation is not updated here; that
			// happens only on the next fillGUI.
			if ((int)neZinssatzFestJahre.Value > this.Laufzeit)
				this.neZinssatzFestJahre.Value = this.Laufzeit;
			if ((int)neZinssatzFestJahre.Value < 0)
				this.neZinssatzFestJahre.Value = 0;
			this.darlehen.setFestschreibungZinsSatzJahre((int)neZinssatzFestJahre.Value);
		}

		private void neZinssatzNachFestschreibung_ValueChanged(object sender, EventArgs e)
		{
			if (updating == true) return;
			if ((decimal)neZinssatzNachFestschreibung.Value < 0)
				neZinssatzNachFestschreibung.Value = 0;
			this.darlehen.setZinssatzNachFestschreibung((decimal)neZinssatzNachFestschreibung.Value);
		}

		private void cmbZahlungsweise_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (updating == true)
				return;
			
			// If no list entry is selected the value is null, and the loan keeps its previous
			// payment mode.
			if (cmbZahlungsweise.Value != null)
				this.darlehen.setZahlungsweise((Zahlungsweise)cmbZahlungsweise.Value);
		}
        #endregion
        private void infoFirmenKunde_Click(object sender, EventArgs e)
        {
            // Opens the note on the effective annual rate. The button is visible only when
            // IstFirmenkunde is false (see fillGUI).
            openInfoBox("InfoFinanzierungsdatenEffektivzins", "effektiver Jahreszins", "Hinweis");
        }

    }
}
