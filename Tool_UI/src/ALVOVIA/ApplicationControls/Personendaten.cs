/*
 * Shows a form for one prospect's personal data: salutation, title, names, birth date, marital
 * status, children, federal state and two yes/no pension questions. DataUpdated copies values from
 * the Kunde model into the controls through fillKundenDaten, and the control event handlers write
 * user edits back into that model. The updating flag is shared by DataUpdated and the handlers
 * that call it, and it stops a refill from re-entering itself while control values change. The
 * birth date is clamped to an age range counted from the application's Berechnungsdatum before it
 * is stored. The result label depends only on the two pension radio groups.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_UI.ButtonControls;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection;
using Common_Base.Config;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;

using Common_Core.Util;

using Common_Base_Calc.Types.Enums;

using Common_Core.ApplicationContext;

namespace Tool_UI.ALVOVIA.ApplicationControls {
	/// <summary>
	/// Applikationsklasse Personendaten.
	/// </summary>
	public class Personendaten : UIBasis {
		#region Konstanten

		/// <summary>
		/// Kennzeichnung für BackColor des Eingabefeldes.
		/// </summary>
		private const String INPUT_MANDATORY_STRING = "inputMandatory";

		#endregion


		#region Viarablen

		/// <summary>
		/// Merker, ob die Übernahme gerade erfolgt
		/// </summary>
		private bool updating = false;

		/// <summary>
		/// Merker für den ersten Durchlauf.
		/// </summary>
		private bool firstStart = true;

		/// <summary>
		/// Mindestalter für den VI.
		/// </summary>
		private int alterMinVI;

		/// <summary>
		/// Höchstalter für den VI.
		/// </summary>
		private int alterMaxVI = 79;

		/// <summary>
		/// Ist diese Variable true, wird das validierte Geburtsdatum in die Kundendaten übernommen.
		/// Ist sie false, wird das validierte Geburtsdatum nicht übernommen, so dass der Inhalt der Kundendaten nicht verändert wird.
		/// </summary>
		private bool useValidatedGeburtsdatumVI = true;

		/// <summary>
		/// Unterdrückt die Meldungen der Geburtsdatumsvalidierung.
		/// </summary>
		private bool supressGebDatValidationMessage = false;

		/// <summary>
		/// Filled in customInitialization with profession entries sorted by their display text.
		/// </summary>
		private System.Windows.Forms.BindingSource bindingBerufsgruppeVI;

		/// <summary>
		/// Text is set only by fillGUI, from the two "ja" pension radio buttons.
		/// </summary>
		private Label lblErgebnis;
		private Label label2;
		private System.Windows.Forms.BindingSource bindingAnredeVI;
		private System.Windows.Forms.BindingSource bindingBundesland;


		#endregion


		#region Konstuktoren

		/// <summary>
		/// Konstruktor der Klasse
		/// </summary>
		public Personendaten () {
			// InitializeComponent must run first, because customInitialization fills the binding
			// sources and controls that it creates.
			this.InitializeComponent();
			this.customInitialization();
			this.setVisualStyle();
			this.registerKeyEventHandler(this);

			// Wenn length verändert wird, muss die Datenbankfeldlänge hier korrigiert werden.
			txTitel_VI.MaxLength = 10;

			// Without an application context, the name fields keep their default MaxLength and the
			// title keeps 10.
			if ( AppContextProvider.getApplicationContext() != null ) {
				// The cast throws InvalidCastException if the context object does not implement
				// IAppContextData.
				IAppContextData appData = (IAppContextData) AppContextProvider.getApplicationContext();

				// Wenn length verändert wird, muss die Datenbankfeldlänge hier korrigiert werden.
				VornameVi.MaxLength = appData.getMaxLengthForString("Vorname");
				NameVi.MaxLength = appData.getMaxLengthForString("Name");
				txTitel_VI.MaxLength = appData.getMaxLengthForString("Titel");
			}
		}

		#endregion


		#region Protected Methoden

		/// <summary>
		/// Individuelle Initialisierung der Steuerelemente.
		/// </summary>
		protected virtual void customInitialization() {
			// Without an application context nothing is filled: the combo lists stay empty and no
			// mandatory colouring is applied.
			if ( AppContextProvider.getApplicationContext() == null ) {
				return;
			}

			btnAdressdaten.Appearance.Image = ResourceHelper.getResourceImage("Home Edit16.png");
			// Initial visibility comes from the application settings; callers can still change it
			// later through ZeigeAdressdatenButtonAn.
			btnAdressdaten.Visible = ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung();

			//Anrede
			foreach ( KeyValuePairJN<Enum, String> item in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Anrede)) ) {
				// Salutations are added in the order the provider returns them, unsorted, unlike
				// the two lists below.
				this.bindingAnredeVI.Add(item);
			}

			//Berufsgruppe
			SortedList<String, KeyValuePairJN<Enum, String>> berufsgruppen = new SortedList<String, KeyValuePairJN<Enum, String>>();
			foreach ( KeyValuePairJN<Enum, String> item in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Berufsgruppe)) ) {
				// The SortedList is keyed by display text, so the combo shows entries
				// alphabetically; two entries with the same text make Add throw ArgumentException.
				berufsgruppen.Add(item.Value, item);
			}
			foreach ( KeyValuePair<String, KeyValuePairJN<Enum, String>> entry in berufsgruppen ) {
				this.bindingBerufsgruppeVI.Add(entry.Value);
			}

			//Bundesland
			SortedList<String, KeyValuePairJN<Enum, String>> bundeslaender = new SortedList<String, KeyValuePairJN<Enum, String>>();
			foreach ( KeyValuePairJN<Enum, String> item in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Bundesland)) ) {
				// Same text-keyed sorting as for Berufsgruppe; duplicate display texts throw here
				// too.
				bundeslaender.Add(item.Value, item);
			}
			foreach ( KeyValuePair<String, KeyValuePairJN<Enum, String>> entry in bundeslaender ) {
				this.bindingBundesland.Add(entry.Value);
			}

			if ( AppContextProvider.getApplicationContext() != null ) {
				// A field gets the mandatory back colour only when its Tag equals
				// INPUT_MANDATORY_STRING; object.Equals compares the string value here.
				if ( this.NameVi.Tag != null && this.NameVi.Tag.Equals(INPUT_MANDATORY_STRING) ) {
					this.NameVi.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
				if ( this.VornameVi.Tag != null && this.VornameVi.Tag.Equals(INPUT_MANDATORY_STRING) ) {
					this.VornameVi.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
				if ( this.GeburtsdatumVI.Tag != null && this.GeburtsdatumVI.Tag.Equals(INPUT_MANDATORY_STRING) ) {
					this.GeburtsdatumVI.BackColor = ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
				}
			}
		} // protected virtual void customInitialization()


		/// <summary>
		/// Refills the controls from the model and revalidates. Setting control values fires change
		/// handlers, and some of them (Verheiratet_CheckedChanged, NameVi_Validated) call
		/// DataUpdated again. The updating flag makes those nested calls return at once. firstStart
		/// is cleared only after the first full pass, so AnredeVI_SelectedIndexChanged starts
		/// writing back only after that pass.
		/// </summary>
		public override void DataUpdated() {
			if ( this.isUpdating() ) {
				return;
			}

			this.updating = true;

			//Kunde lesen
			this.fillKundenDaten();

			this.checkValidation();

			//Flag am Ende der Erstberechnung weg
			this.firstStart = false;

			this.updating = false;
		}    // public override void DataUpdated()


		/// <summary>
		/// Copies the prospect's fields, marital status, children flag, federal state and the VI
		/// person's social insurance flags into the controls, then recomputes the result label.
		/// </summary>
		protected virtual void fillKundenDaten() {

			// The cast throws if the scenario is not a ALVOVIASzenario.
			Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario szenario = (Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario) this.Kunde.getSzenario();

			//VI lesen!
			//Anrede
			this.AnredeVI.Value = this.Kunde.getInteressent().getAnrede();

			//Vorname
			VornameVi.Text = this.Kunde.getInteressent().getVorname();

			//Nachname
			NameVi.Text = this.Kunde.getInteressent().getName();
			
			//Titel
			txTitel_VI.Text = this.Kunde.getInteressent().getTitel();

			if ( this.Kunde.getInteressent().getVorname().Length > 0 &&
					this.Kunde.getInteressent().getName().Length > 0 ) {
				//Geburtsdatum
				this.GeburtsdatumVI.Value = this.Kunde.getInteressent().getGeburtsdatum().getDateTime();
			}
			
			// This fires Verheiratet_CheckedChanged, which stores the same value back; its call to
			// DataUpdated returns early because updating is true.
			this.Verheiratet.Checked = this.Kunde.isVerheiratet();
				
			//KinderVorhanden - KÖP07
			this.cbKindervorhanden.Checked = szenario.isHatKinder();

			//Bundesland - KÖP01
			this.cbBundesland.Value = this.Kunde.getBundesland();

			GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();
			// Each "ja"/"nein" pair shares one panel, so checking one button unchecks the other.
			// Setting the "ja" button fires its CheckedChanged handler, which writes the same
			// value back to the model.
			rdbAnspruchGRVJa.Checked = Kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
			rdbAnspruchGRVNein.Checked = !Kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
			rdbVorversicherungJa.Checked = Kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
			rdbVorversicherungNein.Checked = !Kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();

			// Run explicitly so the label matches even when no radio CheckedChanged fired during
			// the refill.
			fillGUI();
		} // protected virtual void fillKundenDaten()

		
		#endregion

		#region Public Methoden

		/// <summary>
		/// Shows or hides the address button; this overrides the visibility chosen from settings in
		/// customInitialization.
		/// </summary>
		public bool ZeigeAdressdatenButtonAn {
			get {
				return this.btnAdressdaten.Visible;
			}
			set {
				this.btnAdressdaten.Visible = value;
			}
		}


		#region SET und GET-Metheoden für Variablen

		/// <summary>
		/// Lets outside code set the re-entry guard and so keep DataUpdated from refilling the
		/// controls.
		/// </summary>
		public void setUpdating(bool value) {
			this.updating = value;
		}

		public bool isUpdating() {
			return this.updating;
		}


		public void setFirstStart(bool value) {
			this.firstStart = value;
		}

		public bool isFirstStart() {
			return this.firstStart;
		}


		/// <summary>
		/// The upper age bound used by GeburtsdatumVI_Validated; it defaults to 79 years.
		/// </summary>
		public void setAlterMaxVI(int value) {
			this.alterMaxVI = value;
		}

		public int getAlterMaxVI() {
			return this.alterMaxVI;
		}


		public void setSupressGebDatValidationMessage(bool value) {
			this.supressGebDatValidationMessage = value;
		}

		public bool isSupressGebDatValidationMessage() {
			return this.supressGebDatValidationMessage;
		}


		/// <summary>
		/// The lower age bound; its default of 0 only rejects birth dates after the
		/// Berechnungsdatum.
		/// </summary>
		public void setAlterMinVI(int value) {
			this.alterMinVI = value;
		}

		public int getAlterMinVI() {
			return this.alterMinVI;
		}

		/// <summary>
		/// Protected so subclasses can stop the clamped birth date from being written into the
		/// model.
		/// </summary>
		protected void setUseValidatedGeburtsdatumVI(bool value) {
			this.useValidatedGeburtsdatumVI = value;
		}

		#endregion

		#region Validierungsmethoden
		
		/// <summary>
		/// Steuert die Validierung.
		/// </summary>
		public override ValidationErgebnis validateControl() {
			
			// The result is valid only when Kunde is set, checkDaten accepts the prospect, and, if
			// the settings require a birth date in the customer display, the birth date field is
			// not empty. istPersonendatenValid becomes true whenever Kunde is set, so the result
			// equals isGeburtdatVIValid.
			bool isGeburtdatVIValid = false;
			bool istPersonendatenValid = false;
			bool isValid = false;

			if ( this.Kunde != null ) {
				//VI Pflichtangaben
				isGeburtdatVIValid = this.checkDaten(this.Kunde.getInteressent());
				// hier bei Kunde suchen, falls über Kundenverwaltung geladen!
				if ( ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKundenanzeigeMitGeburtsdatum() &&
						this.GeburtsdatumVI.Text.Equals(String.Empty) ) {
					isGeburtdatVIValid = false;
				}

				istPersonendatenValid = true;
			}

			if ( isGeburtdatVIValid ) {
				if ( istPersonendatenValid ) {
					isValid = true;
				}
			}

			ValidationErgebnis result = new ValidationErgebnis();
			result.setIsValid(isValid);
			return result;
		} // public override ValidationErgebnis validateControl()
		
		
		/// <summary>
		/// Validiert die Gurnddaten-
		/// </summary>
		/// <param name="p">
		/// A <see cref="IPerson"/>
		/// </param>
		/// <returns>
		/// A <see cref="System.Boolean"/>
		/// </returns>
		protected virtual bool checkDaten(IPerson p) {
	
			// The base check only rejects a null person; subclasses override it for stricter
			// mandatory checks.
			if ( p == null ) {
				return false;
			}

			return true;
		} // protected Boolean checkDaten(IPerson p)
				
		
		#endregion

		#region Behandlung der Formedienste



		private void AnredeVI_SelectedIndexChanged(object sender, System.EventArgs e) {
			if ( this.Kunde == null || this.AnredeVI.Value == null ) {
				return;
			}

			//at start (Refresh) this method will be invoked!
			if ( this.isFirstStart() ) {
				return;
			}

			// ValueMember is "Key", so Value holds the enum key of the selected KeyValuePairJN
			// entry.
			Anrede v = (Anrede) this.AnredeVI.Value;
			this.Kunde.getInteressent().setAnreden(v);
		} // private void AnredeVI_SelectedIndexChanged(object sender, System.EventArgs e)


		/// <summary>
		/// Marks the data as changed only when the entered title differs from the stored one.
		/// </summary>
		private void txTitel_VI_Validated(object sender, System.EventArgs e) {
			if ( this.Kunde != null ) {
				String input = this.txTitel_VI.Text;

				if ( !this.Kunde.getInteressent().getTitel().Equals(input) ) {
					this.Kunde.getInteressent().setTitel(input);
					baseController.SetDataChanged(true);
				}
			}
		} // private void txTitel_VI_Validated(object sender, System.EventArgs e)

		/// <summary>
		/// Unlike the title and name handlers, this marks the data as changed on every validation,
		/// even when the text is unchanged.
		/// </summary>
		private void VornameVi_Validated(object sender, System.EventArgs e) {
			if ( this.Kunde != null ) {
				String input = this.VornameVi.Text;

				if ( !this.Kunde.getInteressent().getVorname().Equals(input) ) {

					this.Kunde.getInteressent().setVorname(this.VornameVi.Text);
					
				}
				
				baseController.SetDataChanged(true);
			}
		} // private void VornameVi_Validated(object sender, System.EventArgs e)

		/// <summary>
		/// A changed surname refills the whole control through DataUpdated and lets the controller
		/// re-check the view before the data is flagged as changed.
		/// </summary>
		private void NameVi_Validated(object sender, System.EventArgs e) {

			if ( this.Kunde != null ) {
				String input = this.NameVi.Text;

				if ( !this.Kunde.getInteressent().getName().Equals(input) ) {
					this.Kunde.getInteressent().setName(input);
					
					this.DataUpdated();
					this.baseController.checkView();
					
					baseController.SetDataChanged(true);
				}
			}
		} // private void NameVi_Validated(object sender, System.EventArgs e)


		/// <summary>
		/// Wird ausgeführt bei Drücken einer Taste zur korrekt-Validierung (Cursor muss noch im Feld stehen)
		/// </summary>
		/// <param name="sender">objekt</param>
		/// <param name="e">eventargs</param>
		protected virtual void GeburtsdatumVI_TextChanged(object sender, System.EventArgs e) {
			// Runs on every keystroke, so validation state follows the text while the cursor is
			// still in the field.
			this.checkValidation();

		} // protected virtual void GeburtsdatumVI_TextChanged(object sender, System.EventArgs e)

		/// <summary>
		/// Wird ausgeführt beim Entfernen des Cursors aus diesem Textfeld
		/// </summary>
		/// <param name="sender">objekt</param>
		/// <param name="e">eventargs</param>
		protected virtual void GeburtsdatumVI_Validated(object sender, System.EventArgs e) {
			//Jahr-Grenzen
			DateTimeJN validValue = this.validateGeburtsdatum(this.GeburtsdatumVI.Text, this.getAlterMinVI(), this.getAlterMaxVI());
			
			// Whenever the clamped date differs from the stored one, the prospect's basic data is
			// reset and marked dirty. This happens even when useValidatedGeburtsdatumVI is false.
			// Kunde is not checked for null here.
			if ( validValue.compareDate(this.Kunde.getInteressent().getGeburtsdatum()) != 0 ) {
				this.Kunde.getInteressent().getGrunddaten().init();
				this.Kunde.getInteressent().getGrunddaten().setDirty(true);
			}

			//Über useValidatedGeburtsdatum wird die Übernahme in die Kundendaten ausgeschaltet
			if ( this.useValidatedGeburtsdatumVI ) {
				// Writing the value to the model and reading it back shows the user the clamped
				// date, not the typed one.
				this.Kunde.getInteressent().setGeburtsdatum(validValue);

				//nach validierung evtl. korrigierter Wert
				this.GeburtsdatumVI.Value = this.Kunde.getInteressent().getGeburtsdatum().getDateTime();
			}

			this.Refresh();

		} // protected virtual void GeburtsdatumVI_Validated(object sender, System.EventArgs e) 

		/// <summary>
		/// Validierung des Geburtsdatums. Es gibt eine Überschreitungskorrektur. 
		/// </summary>
		/// <param name="strGeburtsdatum">Ziffernfolge, Zeichen angeben</param>
		/// <param name="minAlter">Bezugsdatum abzüglich Jahre</param>
		/// <param name="maxAlter">Bezugsdatum abzüglich Jahre</param>
		/// <returns>validiertes Geburtsdatum. Wenn es zu hoch oder zu niedrig ist, wird die jeweilige Grenze angesetzt.</returns>
		protected DateTimeJN validateGeburtsdatum(String strGeburtsdatum, Int32 minAlter, Int32 maxAlter) {
			
			DateTimeJN birthday;
			// If parsing throws, the Berechnungsdatum is used instead. With the default minimum
			// age of 0, that date passes both bounds unchanged.
			try {
				birthday = DateTimeJN.tryParse(strGeburtsdatum);
			} catch( Exception ex ) {
				AppContextProvider.getApplicationContext().getLogger().debug("Personendaten validateGeburtsdatum: " + ex.Message);
				birthday = AppContextProvider.getApplicationContext().getBerechnungsdatum();
			}

			Int32 day = birthday.getDay();
			// Feb 29 becomes Feb 28 so the reference date can be built in the calculation year,
			// which may not be a leap year.
			if ( birthday.getMonth() == 2 && birthday.getDay() == 29 ) {
				day = 28;
			} // Sonderregelung

			//Berechnungsdatum ist Grundlage für alle Berechnungen
			DateTimeJN achtungBerechnung = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), birthday.getMonth(), day);

			// Lower bound: the birthday's day and month in the calculation year Y, minus maxAlter
			// years. With maxAlter 79, a birth date in year Y-84 is raised to the same day and
			// month in Y-79, and the message names year Y-80.
			DateTimeJN validAltersintervall = achtungBerechnung.addYears(maxAlter * -1);
			if ( birthday.compareDate(validAltersintervall) == -1 ) {
				//Grenzen überschritten

				if ( !this.isSupressGebDatValidationMessage() ) {
					this.geburtstagValidationAction(true, validAltersintervall.getYear() - 1);
				}

				// Restores Feb 29 on the clamped date when the bound year is a leap year, so a
				// leap-day birthday keeps its day.
				if ( DateTimeJN.isLeapYear(validAltersintervall.getYear()) && birthday.getMonth() == 2 && birthday.getDay() == 29 ) {
					validAltersintervall = DateTimeJN.newValidatedDateTime(validAltersintervall.getYear(), birthday.getMonth(), birthday.getDay());
				}
				return validAltersintervall;
			} else {
				//minimale Grenzen überschritten
				
				validAltersintervall = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(minAlter * -1); 
				// Upper bound: the full Berechnungsdatum minus minAlter years, not the birthday's
				// day. A later birth date is lowered to exactly that date, so with minAlter 0 a
				// future date becomes the Berechnungsdatum.
				if ( birthday.compareDate(validAltersintervall) == 1 ) {

					if ( !this.isSupressGebDatValidationMessage() ) {
						// The year is passed along but not used by the base text for this case.
						this.geburtstagValidationAction(false, validAltersintervall.getYear());
					}

					return validAltersintervall;

				}
			}

			return birthday;
		} // protected DateTimeJN validateGeburtsdatum(String strGeburtsdatum, Int32 minAlter, Int32 maxAlter)

		/// <summary>
		/// Behandelt die Datumsüberschreitung
		/// </summary>
		/// <param name="vergleichsjahr">Der Vergleichswert</param>
		protected virtual void geburtstagValidationAction(bool ueberMaximum, Int32 vergleichsjahr) {
			// Virtual so subclasses can replace the modal message boxes. vergleichsjahr appears
			// only in the over-maximum text.
			if ( ueberMaximum ) {
				new CustomMessageBox(
					"Die weiteren Berechnungen können erst ab einem Geburtsjahr größer " + vergleichsjahr + " durchgeführt werden.",
					"Hinweis").ShowDialog();
			} else {
				new CustomMessageBox(
					"Die weiteren Berechnungen können nur bis zu einem Geburtsdatum kleiner oder gleich dem aktuellen Datum durchgeführt werden.",
					"Hinweis").ShowDialog();
			}
		} // protected virtual void geburtstagValidationAction(Boolean ueberMaximum, Int32 vergleichsjahr)

		#endregion

		#region Behandlung der Checkbox und Rentenradios

		/// <summary>
		/// The default tax class is reset only when the marital status really changes. After that,
		/// DataUpdated refreshes the dependent controls.
		/// </summary>
		protected virtual void Verheiratet_CheckedChanged(object sender, System.EventArgs e) {
			// Merke alter Wert, prüfe bei Änderung ob die Lohnsteuerklasse angepasst werden muss.
			Boolean isVerheiratetberaltet = this.Kunde.isVerheiratet();
			
			this.Kunde.setVerheiratet(this.Verheiratet.Checked);
			
			if ( this.Kunde.isVerheiratet() != isVerheiratetberaltet ) {
				this.Kunde.setDefaultLohnsteuerklasse();
			}
			
			this.DataUpdated();
		} // protected virtual void Verheiratet_CheckedChanged(object sender, System.EventArgs e)

		protected virtual void cbKindervorhanden_CheckedChanged(object sender, System.EventArgs e) {

			// The cast throws if the scenario is not a ALVOVIASzenario. This handler does not check
			// Kunde for null.
			Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario szenario = (Tool_Core.ALVOVIA.Model.SzenarioDaten.ALVOVIASzenario) this.Kunde.getSzenario();
			// The value is stored without calling DataUpdated or marking the data as changed.
			szenario.setHatKinder(this.cbKindervorhanden.Checked);
		} // protected virtual void cbKindervorhanden_CheckedChanged(object sender, System.EventArgs e)

		/// <summary>
		/// There is no firstStart check here, so the initial refill also writes the selected state
		/// back into the model.
		/// </summary>
		private void cbBundesland_SelectedIndexChanged(object sender, System.EventArgs e) {
			if ( this.Kunde == null || this.cbBundesland.Value == null ) {
				return;
			}

			Bundesland v = (Bundesland) this.cbBundesland.Value;
			this.Kunde.setBundesland(v);
		} // private void cbBundesland_SelectedIndexChanged(object sender, System.EventArgs e)

		/// <summary>
		/// Only the "ja" buttons are wired. Choosing "nein" unchecks "ja" in the same panel, which
		/// fires this handler with false, so one handler covers the pair. Kunde is not checked for
		/// null.
		/// </summary>
		private void rdbAnspruchGRVJa_CheckedChanged(object sender, EventArgs e)
		{
			this.Kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(rdbAnspruchGRVJa.Checked);
			fillGUI();
		}      


		private void rdbVorversicherungJa_CheckedChanged(object sender, EventArgs e)
		{
			this.Kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(rdbVorversicherungJa.Checked);
			fillGUI();
		} 

		/// <summary>
		/// Shows "pflichtversichert" only when both answers are yes; any no gives "freiwillig
		/// versichert".
		/// </summary>
		private void fillGUI()
		{
			if (rdbAnspruchGRVJa.Checked && rdbVorversicherungJa.Checked)
				lblErgebnis.Text = "pflichtversichert";
			else
				lblErgebnis.Text = "freiwillig versichert";
		}

		#endregion

		#endregion Method





		#region Main Position

		/// <summary>
		/// The components container owns the three binding sources created in InitializeComponent.
		/// </summary>
		protected override void Dispose(bool disposing) {
			if ( disposing && (this.components != null) ) {
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Designer, Form

		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Designer layout. The event handler wiring here is the only link between the controls and
		/// the handlers above, and several change events are wired after the initial property
		/// values are set.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
			this.GRPInteressent = new Infragistics.Win.Misc.UltraGroupBox();
			this.AnredeVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingAnredeVI = new System.Windows.Forms.BindingSource(this.components);
			this.cbBundesland = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.bindingBundesland = new System.Windows.Forms.BindingSource(this.components);
			this.txTitel_VI = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.btnInfoKind = new Common_UI.ButtonControls.InfoButton();
			this.GeburtsdatumVI = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
			this.btnAdressdaten = new Infragistics.Win.Misc.UltraButton();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.NameVi = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.VornameVi = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblVorname = new Infragistics.Win.Misc.UltraLabel();
			this.Label5 = new Infragistics.Win.Misc.UltraLabel();
			this.cbKindervorhanden = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.Verheiratet = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.lblGeburtsdatumVI = new Infragistics.Win.Misc.UltraLabel();
			this.lblNameVI = new Infragistics.Win.Misc.UltraLabel();
			this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.radioButton2 = new System.Windows.Forms.RadioButton();
			this.radioButton1 = new System.Windows.Forms.RadioButton();
			this.label1 = new System.Windows.Forms.Label();
			this.ultraGroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
			this.bindingBerufsgruppeVI = new System.Windows.Forms.BindingSource(this.components);
			this.panel2 = new Infragistics.Win.Misc.UltraPanel();
			this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbVorversicherungNein = new System.Windows.Forms.RadioButton();
			this.rdbVorversicherungJa = new System.Windows.Forms.RadioButton();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.label7 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbAnspruchGRVNein = new System.Windows.Forms.RadioButton();
			this.rdbAnspruchGRVJa = new System.Windows.Forms.RadioButton();
			this.label2 = new System.Windows.Forms.Label();
			this.lblErgebnis = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.GRPInteressent)).BeginInit();
			this.GRPInteressent.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.AnredeVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingAnredeVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbBundesland)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.txTitel_VI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.NameVi)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.VornameVi)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cbKindervorhanden)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.Verheiratet)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
			this.ultraGroupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).BeginInit();
			this.ultraGroupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.bindingBerufsgruppeVI)).BeginInit();
			this.panel2.ClientArea.SuspendLayout();
			this.panel2.SuspendLayout();
			this.panel1.ClientArea.SuspendLayout();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// GRPInteressent
			// 
			this.GRPInteressent.Controls.Add(this.AnredeVI);
			this.GRPInteressent.Controls.Add(this.cbBundesland);
			this.GRPInteressent.Controls.Add(this.txTitel_VI);
			this.GRPInteressent.Controls.Add(this.btnInfoKind);
			this.GRPInteressent.Controls.Add(this.GeburtsdatumVI);
			this.GRPInteressent.Controls.Add(this.btnAdressdaten);
			this.GRPInteressent.Controls.Add(this.label3);
			this.GRPInteressent.Controls.Add(this.NameVi);
			this.GRPInteressent.Controls.Add(this.VornameVi);
			this.GRPInteressent.Controls.Add(this.lblVorname);
			this.GRPInteressent.Controls.Add(this.Label5);
			this.GRPInteressent.Controls.Add(this.cbKindervorhanden);
			this.GRPInteressent.Controls.Add(this.Verheiratet);
			this.GRPInteressent.Controls.Add(this.lblGeburtsdatumVI);
			this.GRPInteressent.Controls.Add(this.lblNameVI);
			this.GRPInteressent.Location = new System.Drawing.Point(19, 14);
			this.GRPInteressent.Name = "GRPInteressent";
			this.GRPInteressent.Size = new System.Drawing.Size(385, 272);
			this.GRPInteressent.TabIndex = 1;
			this.GRPInteressent.Text = "Interessent";
			// 
			// AnredeVI
			// 
			appearance1.BackColor = System.Drawing.SystemColors.Window;
			this.AnredeVI.Appearance = appearance1;
			this.AnredeVI.BackColor = System.Drawing.SystemColors.Window;
			this.AnredeVI.DataSource = this.bindingAnredeVI;
			this.AnredeVI.DisplayMember = "Value";
			this.AnredeVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.AnredeVI.Location = new System.Drawing.Point(188, 25);
			this.AnredeVI.Name = "AnredeVI";
			this.AnredeVI.Size = new System.Drawing.Size(72, 21);
			this.AnredeVI.TabIndex = 20;
			this.AnredeVI.ValueMember = "Key";
			this.AnredeVI.ValueChanged += new System.EventHandler(this.AnredeVI_SelectedIndexChanged);
			// 
			// bindingAnredeVI
			// 
			this.bindingAnredeVI.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// cbBundesland
			// 
			this.cbBundesland.DataSource = this.bindingBundesland;
			this.cbBundesland.DisplayMember = "Value";
			this.cbBundesland.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbBundesland.Location = new System.Drawing.Point(188, 235);
			this.cbBundesland.Name = "cbBundesland";
			this.cbBundesland.Size = new System.Drawing.Size(184, 21);
			this.cbBundesland.TabIndex = 19;
			this.cbBundesland.ValueMember = "Key";
			this.cbBundesland.ValueChanged += new System.EventHandler(this.cbBundesland_SelectedIndexChanged);
			// 
			// bindingBundesland
			// 
			this.bindingBundesland.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// txTitel_VI
			// 
			this.txTitel_VI.Location = new System.Drawing.Point(266, 25);
			this.txTitel_VI.Name = "txTitel_VI";
			this.txTitel_VI.Size = new System.Drawing.Size(106, 21);
			this.txTitel_VI.TabIndex = 2;
			this.txTitel_VI.Validated += new System.EventHandler(this.txTitel_VI_Validated);
			// 
			// btnInfoKind
			// 
			appearance4.BackColor = System.Drawing.Color.Red;
			appearance4.ForeColor = System.Drawing.Color.Red;
			this.btnInfoKind.Appearance = appearance4;
			this.btnInfoKind.BackColorInternal = System.Drawing.Color.Red;
			this.btnInfoKind.ForeColor = System.Drawing.Color.Red;
			this.btnInfoKind.Location = new System.Drawing.Point(159, 196);
			this.btnInfoKind.Name = "btnInfoKind";
			this.btnInfoKind.Size = new System.Drawing.Size(22, 22);
			this.btnInfoKind.TabIndex = 18;
			this.btnInfoKind.TabStop = false;
			this.btnInfoKind.Tag = "infoButton";
			// 
			// GeburtsdatumVI
			// 
			this.GeburtsdatumVI.Location = new System.Drawing.Point(188, 130);
			this.GeburtsdatumVI.Name = "GeburtsdatumVI";
			this.GeburtsdatumVI.Size = new System.Drawing.Size(96, 21);
			this.GeburtsdatumVI.TabIndex = 7;
			this.GeburtsdatumVI.TextChanged += new System.EventHandler(this.GeburtsdatumVI_TextChanged);
			this.GeburtsdatumVI.Validated += new System.EventHandler(this.GeburtsdatumVI_Validated);
			// 
			// btnAdressdaten
			// 
			appearance18.BorderColor = System.Drawing.SystemColors.Control;
			appearance18.ImageHAlign = Infragistics.Win.HAlign.Center;
			appearance18.ImageVAlign = Infragistics.Win.VAlign.Bottom;
			this.btnAdressdaten.Appearance = appearance18;
			this.btnAdressdaten.BackColorInternal = System.Drawing.Color.Transparent;
			this.btnAdressdaten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
			appearance56.BackColor = System.Drawing.Color.Transparent;
			this.btnAdressdaten.HotTrackAppearance = appearance56;
			this.btnAdressdaten.Location = new System.Drawing.Point(160, 235);
			this.btnAdressdaten.Name = "btnAdressdaten";
			appearance57.BackColor = System.Drawing.Color.Transparent;
			this.btnAdressdaten.PressedAppearance = appearance57;
			this.btnAdressdaten.ShowFocusRect = false;
			this.btnAdressdaten.ShowOutline = false;
			this.btnAdressdaten.Size = new System.Drawing.Size(22, 22);
			this.btnAdressdaten.TabIndex = 16;
			this.btnAdressdaten.TabStop = false;
			this.btnAdressdaten.Tag = "ignore";
			this.btnAdressdaten.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
			this.btnAdressdaten.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
			this.btnAdressdaten.Visible = false;
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(13, 234);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(141, 23);
			this.label3.TabIndex = 15;
			this.label3.Text = "Adresse, Bundesland";
			// 
			// NameVi
			// 
			this.NameVi.Location = new System.Drawing.Point(188, 95);
			this.NameVi.Name = "NameVi";
			this.NameVi.Size = new System.Drawing.Size(184, 21);
			this.NameVi.TabIndex = 5;
			this.NameVi.Validated += new System.EventHandler(this.NameVi_Validated);
			// 
			// VornameVi
			// 
			this.VornameVi.Location = new System.Drawing.Point(188, 60);
			this.VornameVi.Name = "VornameVi";
			this.VornameVi.Size = new System.Drawing.Size(184, 21);
			this.VornameVi.TabIndex = 3;
			this.VornameVi.Validated += new System.EventHandler(this.VornameVi_Validated);
			// 
			// lblVorname
			// 
			this.lblVorname.Location = new System.Drawing.Point(10, 60);
			this.lblVorname.Name = "lblVorname";
			this.lblVorname.Size = new System.Drawing.Size(104, 20);
			this.lblVorname.TabIndex = 2;
			this.lblVorname.Text = "Vorname";
			// 
			// Label5
			// 
			this.Label5.Location = new System.Drawing.Point(10, 25);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(104, 20);
			this.Label5.TabIndex = 0;
			this.Label5.Text = "Anrede, Titel";
			// 
			// cbKindervorhanden
			// 
			this.cbKindervorhanden.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.cbKindervorhanden.Location = new System.Drawing.Point(12, 196);
			this.cbKindervorhanden.Name = "cbKindervorhanden";
			this.cbKindervorhanden.Size = new System.Drawing.Size(192, 24);
			this.cbKindervorhanden.TabIndex = 14;
			this.cbKindervorhanden.Text = "Kinder";
			this.cbKindervorhanden.CheckedChanged += new System.EventHandler(this.cbKindervorhanden_CheckedChanged);
			// 
			// Verheiratet
			// 
			this.Verheiratet.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.Verheiratet.Checked = true;
			this.Verheiratet.CheckState = System.Windows.Forms.CheckState.Checked;
			this.Verheiratet.Location = new System.Drawing.Point(10, 160);
			this.Verheiratet.Name = "Verheiratet";
			this.Verheiratet.Size = new System.Drawing.Size(192, 24);
			this.Verheiratet.TabIndex = 13;
			this.Verheiratet.Text = "Verheiratet/verpartnert";
			this.Verheiratet.CheckedChanged += new System.EventHandler(this.Verheiratet_CheckedChanged);
			// 
			// lblGeburtsdatumVI
			// 
			this.lblGeburtsdatumVI.Location = new System.Drawing.Point(10, 130);
			this.lblGeburtsdatumVI.Name = "lblGeburtsdatumVI";
			this.lblGeburtsdatumVI.Size = new System.Drawing.Size(104, 20);
			this.lblGeburtsdatumVI.TabIndex = 6;
			this.lblGeburtsdatumVI.Text = "Geburtsdatum";
			// 
			// lblNameVI
			// 
			this.lblNameVI.Location = new System.Drawing.Point(10, 95);
			this.lblNameVI.Name = "lblNameVI";
			this.lblNameVI.Size = new System.Drawing.Size(104, 20);
			this.lblNameVI.TabIndex = 4;
			this.lblNameVI.Text = "Name";
			// 
			// ultraGroupBox1
			// 
			this.ultraGroupBox1.Controls.Add(this.radioButton2);
			this.ultraGroupBox1.Controls.Add(this.radioButton1);
			this.ultraGroupBox1.Controls.Add(this.label1);
			this.ultraGroupBox1.Location = new System.Drawing.Point(19, 292);
			this.ultraGroupBox1.Name = "ultraGroupBox1";
			this.ultraGroupBox1.Size = new System.Drawing.Size(385, 60);
			this.ultraGroupBox1.TabIndex = 2;
			this.ultraGroupBox1.Text = "Kranken- und Pflegeversicherung";
			// 
			// radioButton2
			// 
			this.radioButton2.AutoSize = true;
			this.radioButton2.Enabled = false;
			this.radioButton2.Location = new System.Drawing.Point(292, 27);
			this.radioButton2.Name = "radioButton2";
			this.radioButton2.Size = new System.Drawing.Size(51, 17);
			this.radioButton2.TabIndex = 2;
			this.radioButton2.Text = "privat";
			this.radioButton2.UseVisualStyleBackColor = true;
			// 
			// radioButton1
			// 
			this.radioButton1.AutoSize = true;
			this.radioButton1.Checked = true;
			this.radioButton1.Location = new System.Drawing.Point(188, 27);
			this.radioButton1.Name = "radioButton1";
			this.radioButton1.Size = new System.Drawing.Size(72, 17);
			this.radioButton1.TabIndex = 1;
			this.radioButton1.TabStop = true;
			this.radioButton1.Text = "gesetzlich";
			this.radioButton1.UseVisualStyleBackColor = true;
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Location = new System.Drawing.Point(10, 29);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(102, 13);
			this.label1.TabIndex = 0;
			this.label1.Text = "Versicherungsstatus";
			// 
			// ultraGroupBox2
			// 
			this.ultraGroupBox2.Controls.Add(this.lblErgebnis);
			this.ultraGroupBox2.Controls.Add(this.label2);
			this.ultraGroupBox2.Controls.Add(this.panel2);
			this.ultraGroupBox2.Controls.Add(this.panel1);
			this.ultraGroupBox2.Location = new System.Drawing.Point(19, 358);
			this.ultraGroupBox2.Name = "ultraGroupBox2";
			this.ultraGroupBox2.Size = new System.Drawing.Size(485, 115);
			this.ultraGroupBox2.TabIndex = 3;
			this.ultraGroupBox2.Text = "Versicherungsstatus im Alter";
			// 
			// bindingBerufsgruppeVI
			// 
			this.bindingBerufsgruppeVI.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
			// 
			// panel2
			// 
			// 
			// panel2.ClientArea
			// 
			this.panel2.ClientArea.Controls.Add(this.ultraLabel1);
			this.panel2.ClientArea.Controls.Add(this.rdbVorversicherungNein);
			this.panel2.ClientArea.Controls.Add(this.rdbVorversicherungJa);
			this.panel2.Location = new System.Drawing.Point(11, 48);
			this.panel2.Margin = new System.Windows.Forms.Padding(0);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(434, 22);
			this.panel2.TabIndex = 11;
			// 
			// ultraLabel1
			// 
			this.ultraLabel1.Location = new System.Drawing.Point(0, 0);
			this.ultraLabel1.Name = "ultraLabel1";
			this.ultraLabel1.Size = new System.Drawing.Size(312, 22);
			this.ultraLabel1.TabIndex = 5;
			this.ultraLabel1.Text = "Erfüllung Vorversicherungszeit (9/10-Regelung)";
			// 
			// rdbVorversicherungNein
			// 
			this.rdbVorversicherungNein.Location = new System.Drawing.Point(379, 0);
			this.rdbVorversicherungNein.Name = "rdbVorversicherungNein";
			this.rdbVorversicherungNein.Size = new System.Drawing.Size(50, 22);
			this.rdbVorversicherungNein.TabIndex = 7;
			this.rdbVorversicherungNein.TabStop = true;
			this.rdbVorversicherungNein.Text = "nein";
			// 
			// rdbVorversicherungJa
			// 
			this.rdbVorversicherungJa.Location = new System.Drawing.Point(319, 0);
			this.rdbVorversicherungJa.Name = "rdbVorversicherungJa";
			this.rdbVorversicherungJa.Size = new System.Drawing.Size(50, 22);
			this.rdbVorversicherungJa.TabIndex = 6;
			this.rdbVorversicherungJa.TabStop = true;
			this.rdbVorversicherungJa.Text = "ja";
			this.rdbVorversicherungJa.CheckedChanged += new System.EventHandler(this.rdbVorversicherungJa_CheckedChanged);
			// 
			// panel1
			// 
			// 
			// panel1.ClientArea
			// 
			this.panel1.ClientArea.Controls.Add(this.label7);
			this.panel1.ClientArea.Controls.Add(this.rdbAnspruchGRVNein);
			this.panel1.ClientArea.Controls.Add(this.rdbAnspruchGRVJa);
			this.panel1.Location = new System.Drawing.Point(11, 22);
			this.panel1.Margin = new System.Windows.Forms.Padding(0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(434, 22);
			this.panel1.TabIndex = 10;
			// 
			// label7
			// 
			this.label7.Location = new System.Drawing.Point(0, 0);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(312, 22);
			this.label7.TabIndex = 5;
			this.label7.Text = "Anspruch auf gesetzliche Altersrente";
			// 
			// rdbAnspruchGRVNein
			// 
			this.rdbAnspruchGRVNein.Location = new System.Drawing.Point(379, 0);
			this.rdbAnspruchGRVNein.Name = "rdbAnspruchGRVNein";
			this.rdbAnspruchGRVNein.Size = new System.Drawing.Size(50, 22);
			this.rdbAnspruchGRVNein.TabIndex = 7;
			this.rdbAnspruchGRVNein.TabStop = true;
			this.rdbAnspruchGRVNein.Text = "nein";
			// 
			// rdbAnspruchGRVJa
			// 
			this.rdbAnspruchGRVJa.Location = new System.Drawing.Point(319, 0);
			this.rdbAnspruchGRVJa.Name = "rdbAnspruchGRVJa";
			this.rdbAnspruchGRVJa.Size = new System.Drawing.Size(50, 22);
			this.rdbAnspruchGRVJa.TabIndex = 6;
			this.rdbAnspruchGRVJa.TabStop = true;
			this.rdbAnspruchGRVJa.Text = "ja";
			this.rdbAnspruchGRVJa.CheckedChanged += new System.EventHandler(this.rdbAnspruchGRVJa_CheckedChanged);
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Location = new System.Drawing.Point(10, 85);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(51, 13);
			this.label2.TabIndex = 12;
			this.label2.Text = "Ergebnis:";
			// 
			// lblErgebnis
			// 
			this.lblErgebnis.AutoSize = true;
			this.lblErgebnis.Location = new System.Drawing.Point(85, 85);
			this.lblErgebnis.Name = "lblErgebnis";
			this.lblErgebnis.Size = new System.Drawing.Size(51, 13);
			this.lblErgebnis.TabIndex = 13;
			this.lblErgebnis.Text = "Ergebnis:";
			// 
			// Personendaten
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.ultraGroupBox2);
			this.Controls.Add(this.ultraGroupBox1);
			this.Controls.Add(this.GRPInteressent);
			this.Name = "Personendaten";
			((System.ComponentModel.ISupportInitialize)(this.GRPInteressent)).EndInit();
			this.GRPInteressent.ResumeLayout(false);
			this.GRPInteressent.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.AnredeVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingAnredeVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbBundesland)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.txTitel_VI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.NameVi)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.VornameVi)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cbKindervorhanden)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.Verheiratet)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
			this.ultraGroupBox1.ResumeLayout(false);
			this.ultraGroupBox1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).EndInit();
			this.ultraGroupBox2.ResumeLayout(false);
			this.ultraGroupBox2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.bindingBerufsgruppeVI)).EndInit();
			this.panel2.ClientArea.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.panel1.ClientArea.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		/// <summary>
		/// Most controls are protected so subclasses can read them, retag them or move them.
		/// </summary>
		protected Infragistics.Win.Misc.UltraGroupBox GRPInteressent;
		protected Infragistics.Win.UltraWinEditors.UltraTextEditor txTitel_VI;
		protected Common_UI.ButtonControls.InfoButton btnInfoKind;
		protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor GeburtsdatumVI;
		protected Infragistics.Win.Misc.UltraButton btnAdressdaten;
		protected Infragistics.Win.Misc.UltraLabel label3;
		protected Infragistics.Win.UltraWinEditors.UltraTextEditor NameVi;
		protected Infragistics.Win.UltraWinEditors.UltraTextEditor VornameVi;
		protected Infragistics.Win.Misc.UltraLabel lblVorname;
		protected Infragistics.Win.Misc.UltraLabel Label5;
		protected Infragistics.Win.UltraWinEditors.UltraCheckEditor cbKindervorhanden;
		protected Infragistics.Win.UltraWinEditors.UltraCheckEditor Verheiratet;
		protected Infragistics.Win.Misc.UltraLabel lblGeburtsdatumVI;
		protected Infragistics.Win.Misc.UltraLabel lblNameVI;
		protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
		/// <summary>
		/// The health insurance radio buttons have fixed states, no handlers and no link to the
		/// model; "privat" is disabled.
		/// </summary>
		private System.Windows.Forms.RadioButton radioButton2;
		private System.Windows.Forms.RadioButton radioButton1;
		private System.Windows.Forms.Label label1;
		protected Infragistics.Win.Misc.UltraGroupBox ultraGroupBox2;
		protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbBundesland;
		protected Infragistics.Win.UltraWinEditors.UltraComboEditor AnredeVI;
				
		private Infragistics.Win.Misc.UltraPanel panel2;
		private Infragistics.Win.Misc.UltraLabel ultraLabel1;
		private System.Windows.Forms.RadioButton rdbVorversicherungNein;
		private System.Windows.Forms.RadioButton rdbVorversicherungJa;
		private Infragistics.Win.Misc.UltraPanel panel1;
		private Infragistics.Win.Misc.UltraLabel label7;
		private System.Windows.Forms.RadioButton rdbAnspruchGRVNein;
		private System.Windows.Forms.RadioButton rdbAnspruchGRVJa;

		#endregion

		#endregion

	}

}
