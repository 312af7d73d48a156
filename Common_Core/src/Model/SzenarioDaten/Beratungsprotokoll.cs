/*
 * Holds the answers of one consultation protocol as flags, free texts, a person count and two
 * lists of child records. Each value can be reached through a Java-style get/set/is method pair
 * and also through a C# property, and both use the same private field, so a change made through
 * one shows in the other. The constructor creates both lists empty, so a new instance can be
 * resized or iterated at once. The resetList methods grow or trim a list to a requested row count,
 * the two Vorhanden checks sum up groups of flags, and Clone copies the object so that its lists
 * and list elements are separate from the original.
 */
using System;
using Common_Core.Model.Beraterdaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Core.Basisklassen;

namespace Common_Core.Model.SzenarioDaten
{
	/**
	 * Model fuer Beratungsprotokoll Tab
	 */
	[Serializable]
	public class Beratungsprotokoll: AbstractBaseObject, ICloneable 
	{
		/// <summary>
		/// The five anlass flags are read together by isAnlassVorhanden. The free text in
		/// txtSonstigerAnlass is stored apart from them and plays no part in that check.
		/// </summary>
		private bool anlassEmpfehlungBerater;
		private bool anlassKundenwunsch;
		private bool anlassWunschArbeitnehmer;
		private bool anlassWunschArbeitgeber;
		private bool anlassSonstiger;
		private bool anwesendEhepartner;
		private bool anwesendWeiterePersonen;
		/// <summary>
		/// Stored on its own: neither its setter nor resetListWeiterePersonen ties this count to
		/// the size of listWeiterePersonen, so the two can differ unless the caller keeps them in
		/// step.
		/// </summary>
		private int anzahlWeiterePersonen;
		/// <summary>
		/// The three grund flags are read together by isGrundVorhanden. txtWeitererGrund holds the
		/// matching free text and is not part of that check.
		/// </summary>
		private bool grundBFAInfo;
		private bool grundWeiterer;
		private bool grundWunschNachAV;
		private bool kundenbedarfAnalyse;
		private bool kundenbedarfStaatlicheFoerderung;
		private bool kundenbedarfWeitererWunsch;
		private bool entscheidungKundeEmpfehlung;
		private bool entscheidungKundeNein;
		/// <summary>
		/// Only anwesendBerater, anwesendInteressent, ortBerater and uebergabeAnalyse start as
		/// true. Every other flag keeps the bool default of false, so a new protocol already
		/// reports the Berater and Interessent as present and the Berater as the place.
		/// </summary>
		private bool anwesendBerater = true;
		private bool anwesendInteressent = true;
		/// <summary>
		/// The text fields start as String.Empty instead of null, so they can be read and
		/// concatenated without a null check. This holds until a setter stores null.
		/// </summary>
		private String kundenbedarfWeitererWunschText = String.Empty;
		private String txtEntscheidungKundeNein = String.Empty;
		/// <summary>
		/// These are declared through the IListJN interface but are created as ListJN, in the
		/// constructor and in Clone. The ListVertraege and ListWeiterePersonen properties depend on
		/// that, because their getters cast back to ListJN.
		/// </summary>
		private IListJN<Vertrag> listVertraege;
		private IListJN<WeiterePerson> listWeiterePersonen;
		private bool ortBerater = true;
		private bool ortInteressent;
		private bool ortArbeitgeber;
		private bool ortSonstiger;
		private bool ratEmpfehlung;
		private bool ratWeiterer;
		private bool weitereAnmerkungen;
		private String ratWeitererText = String.Empty;
		private String txtSonstigerAnlass = String.Empty;
		private String txtSonstigerOrt = String.Empty;
		private String txtWeitererGrund = String.Empty;
		private bool uebergabeAnalyse = true;
		private String anmerkungenText = String.Empty;

		/// <summary>
		/// Creating both lists here means the resetList methods and Clone can call size() and
		/// foreach on them directly. A list is null only if a setter or property later stores null.
		/// </summary>
		public Beratungsprotokoll() 
		{
			listWeiterePersonen = new ListJN<WeiterePerson>();
			listVertraege = new ListJN<Vertrag>();
		}

		//impl_kundenbedarfAnalyse
		public void setKundenbedarfAnalyse(bool value) 
		{
			kundenbedarfAnalyse = value;
		}

		public bool isKundenbedarfAnalyse() 
		{
			return kundenbedarfAnalyse;
		}

		//impl_kundenbedarfStaatlicheFoerderung
		public void setKundenbedarfStaatlicheFoerderung(bool value) 
		{
			kundenbedarfStaatlicheFoerderung = value;
		}

		public bool isKundenbedarfStaatlicheFoerderung() 
		{
			return kundenbedarfStaatlicheFoerderung;
		}

		//impl_kundenbedarfWeitererWunsch
		public  void setKundenbedarfWeitererWunsch(bool value)
		{
			kundenbedarfWeitererWunsch = value;
		}

		public bool isKundenbedarfWeitererWunsch() 
		{
			return kundenbedarfWeitererWunsch;
		}

		//impl_kundenbedarfWeitererWunschText
		public void setKundenbedarfWeitererWunschText(String value) 
		{
			kundenbedarfWeitererWunschText = value;
		}

		public String getKundenbedarfWeitererWunschText() 
		{
			return kundenbedarfWeitererWunschText;
		}

		//impl_entscheidungKundeEmpfehlung
		public void setEntscheidungKundeEmpfehlung(bool value) 
		{
			entscheidungKundeEmpfehlung = value;
		}

		public bool isEntscheidungKundeEmpfehlung() 
		{
			return entscheidungKundeEmpfehlung;
		}

		//impl_entscheidungKundeNein
		public  void setEntscheidungKundeNein(bool value)
		{
			entscheidungKundeNein = value;
		}

		public bool isEntscheidungKundeNein() 
		{
			return entscheidungKundeNein;
		}

		//impl_txtEntscheidungKundeNein
		public  void setTxtEntscheidungKundeNein(String value)
		{
			txtEntscheidungKundeNein = value;
		}

		public String getTxtEntscheidungKundeNein() 
		{
			return txtEntscheidungKundeNein;
		}

		//impl_anwesendBerater
		public void setAnwesendBerater(bool value) 
		{
			anwesendBerater = value;
		}

		public bool isAnwesendBerater() 
		{
			return anwesendBerater;
		}

		//impl_anwesendInteressent
		public void setAnwesendInteressent(bool value) 
		{
			anwesendInteressent = value;
		}

		public bool isAnwesendInteressent() 
		{
			return anwesendInteressent;
		}

		//impl_anwesendEhepartner
		public void setAnwesendEhepartner(bool value) 
		{
			anwesendEhepartner = value;
		}

		public bool isAnwesendEhepartner() 
		{
			return anwesendEhepartner;
		}

		//impl_anwesendWeiterePersonen
		public void setAnwesendWeiterePersonen(bool value) 
		{
			anwesendWeiterePersonen = value;
		}

		public bool isAnwesendWeiterePersonen() 
		{
			return anwesendWeiterePersonen;
		}

		//impl_anzahlWeiterePersonen
		public  void setAnzahlWeiterePersonen(int value)
		{
			anzahlWeiterePersonen = value;
		}

		public int getAnzahlWeiterePersonen() 
		{
			return anzahlWeiterePersonen;
		}

		//impl_listWeiterePersonen
		public void setListWeiterePersonen(IListJN<WeiterePerson> value) 
		{
			// Stores the caller's reference and makes no copy, so later additions made through
			// that reference also show up in this protocol.
			listWeiterePersonen = value;
		}

		/// <summary>
		/// Returns the live list. resetListWeiterePersonen and Clone reach the list through this
		/// getter, so whatever list was last set is the one they resize or copy.
		/// </summary>
		public IListJN<WeiterePerson> getListWeiterePersonen() 
		{
			return listWeiterePersonen;
		}

		//impl_ortInteressent
		public  void setOrtInteressent(bool value)
		{
			ortInteressent = value;
		}

		public bool isOrtInteressent() 
		{
			return ortInteressent;
		}

		//impl_ortBerater
		public  void setOrtBerater(bool value)
		{
			ortBerater = value;
		}

		public bool isOrtBerater() 
		{
			return ortBerater;
		}

		//impl_ortArbeitgeber
		public void setOrtArbeitgeber(bool value) 
		{
			ortArbeitgeber = value;
		}

		public bool isOrtArbeitgeber() 
		{
			return ortArbeitgeber;
		}

		//impl_ortSonstiger
		public  void setOrtSonstiger(bool value)
		{
			ortSonstiger = value;
		}

		public bool isOrtSonstiger() 
		{
			return ortSonstiger;
		}

		//impl_txtSonstigerOrt
		public  void setTxtSonstigerOrt(String value)
		{
			txtSonstigerOrt = value;
		}

		public String getTxtSonstigerOrt() 
		{
			return txtSonstigerOrt;
		}

		//impl_anlassKundenwunsch
		public  void setAnlassKundenwunsch(bool value)
		{
			anlassKundenwunsch = value;
		}

		public bool isAnlassKundenwunsch() 
		{
			return anlassKundenwunsch;
		}

		//impl_anlassWunschArbeitnehmer
		public  void setAnlassWunschArbeitnehmer(bool value)
		{
			anlassWunschArbeitnehmer = value;
		}

		public bool isAnlassWunschArbeitnehmer() 
		{
			return anlassWunschArbeitnehmer;
		}

		//impl_anlassWunschArbeitgeber
		public  void setAnlassWunschArbeitgeber(bool value)
		{
			anlassWunschArbeitgeber = value;
		}

		public bool isAnlassWunschArbeitgeber() 
		{
			return anlassWunschArbeitgeber;
		}

		//impl_anlassEmpfehlungBerater
		public void setAnlassEmpfehlungBerater(bool value) 
		{
			anlassEmpfehlungBerater = value;
		}

		public bool isAnlassEmpfehlungBerater() 
		{
			return anlassEmpfehlungBerater;
		}

		//impl_anlassSonstiger
		public  void setAnlassSonstiger(bool value)
		{
			anlassSonstiger = value;
		}

		public bool isAnlassSonstiger() 
		{
			return anlassSonstiger;
		}

		//impl_txtSonstigerAnlass
		public  void setTxtSonstigerAnlass(String value)
		{
			txtSonstigerAnlass = value;
		}

		public String getTxtSonstigerAnlass() 
		{
			return txtSonstigerAnlass;
		}

		//impl_grundBFAInfo
		public void setGrundBFAInfo(bool value) 
		{
			grundBFAInfo = value;
		}

		public bool isGrundBFAInfo() 
		{
			return grundBFAInfo;
		}

		//impl_grundWunschNachAV
		public void setGrundWunschNachAV(bool value) 
		{
			grundWunschNachAV = value;
		}

		public bool isGrundWunschNachAV() 
		{
			return grundWunschNachAV;
		}

		//impl_grundWeiterer
		public  void setGrundWeiterer(bool value)
		{
			grundWeiterer = value;
		}

		public bool isGrundWeiterer() 
		{
			return grundWeiterer;
		}

		//impl_txtWeitererGrund
		public void setTxtWeitererGrund(String value) 
		{
			txtWeitererGrund = value;
		}

		public String getTxtWeitererGrund() 
		{
			return txtWeitererGrund;
		}

		//impl_listVertraege
		public void setListVertraege(IListJN<Vertrag> value) 
		{
			// Same rule as setListWeiterePersonen: the reference is kept as passed, so this
			// protocol and the caller share one list.
			listVertraege = value;
		}

		public IListJN<Vertrag> getListVertraege() 
		{
			return listVertraege;
		}

		//impl_ratWeitererText
		public  void setRatWeitererText(String value)
		{
			ratWeitererText = value;
		}

		public String getRatWeitererText() 
		{
			return ratWeitererText;
		}

		//impl_ratWeiterer
		public void setRatWeiterer(bool value) 
		{
			ratWeiterer = value;
		}

		public bool isRatWeiterer() 
		{
			return ratWeiterer;
		}

		//impl_ratEmpfehlung
		public  void setRatEmpfehlung(bool value)
		{
			ratEmpfehlung = value;
		}

		public bool isRatEmpfehlung() 
		{
			return ratEmpfehlung;
		}

		//impl_uebergabeAnalyse
		public void setUebergabeAnalyse(bool value) 
		{
			uebergabeAnalyse = value;
		}

		public bool isUebergabeAnalyse() 
		{
			return uebergabeAnalyse;
		}

		//impl_weitereAnmerkungen
		public void setWeitereAnmerkungen(bool value) 
		{
			weitereAnmerkungen = value;
		}

		public bool isWeitereAnmerkungen() 
		{
			return weitereAnmerkungen;
		}

		//impl_txtWeitereAnmerkungen
		public void setAnmerkungenText(String value) 
		{
			anmerkungenText = value;
		}

		public String getAnmerkungenText() 
		{
			return anmerkungenText;
		}

		// ************ ADD START ************
		// *********************************
		public void resetListWeiterePersonen(int numRows) 
		{
			// Grows the list by appending new default WeiterePerson entries, or trims it from the
			// end, until its size equals numRows. Entries already at the front keep their position
			// and data. If the size already equals numRows, neither branch runs and nothing
			// changes.
			if (getListWeiterePersonen().size() < numRows) {
				while (getListWeiterePersonen().size() < numRows) {
					// Each pass appends one entry and the loop checks size() again, so a list of 1
					// with numRows 3 receives exactly two new entries.
					getListWeiterePersonen().add(new WeiterePerson());
				}
			}
			else if (getListWeiterePersonen().size() > numRows) {
				// delCount is the number of surplus entries counted from position numRows.
				// Example: size 5 and numRows 2 give delCount 3, so the entries at positions 2, 3
				// and 4 are removed and positions 0 and 1 remain.
				int delCount = getListWeiterePersonen().size() - numRows;
				getListWeiterePersonen().removeRange(numRows, delCount);
			}
		}
		
		// *********************************
		public void resetListVertraege(int numRows) 
		{
			// Same resizing as resetListWeiterePersonen, applied to the Vertrag list. New rows are
			// default Vertrag instances, and surplus rows are cut from the end.
			if (getListVertraege().size() < numRows) {
				while (getListVertraege().size() < numRows) {
					getListVertraege().add(new Vertrag());
				}
			}
			else if (getListVertraege().size() > numRows) {
				// The second argument is computed inline instead of through a local variable. For
				// example, size 4 and numRows 1 remove the 3 entries starting at position 1.
				getListVertraege().removeRange(numRows, getListVertraege().size() - numRows);
			}
		}
		// ************ ADD ENDE ************
		
		
		public bool isAnlassVorhanden() 
		{
			// True as soon as any one of the five anlass flags is set. The text in
			// txtSonstigerAnlass does not count, so a filled text with anlassSonstiger left false
			// still gives false.
			return anlassKundenwunsch || anlassEmpfehlungBerater || anlassSonstiger || anlassWunschArbeitgeber || anlassWunschArbeitnehmer;
		}

		public bool isGrundVorhanden() 
		{
			// True if at least one of the three grund flags is set. txtWeitererGrund is not
			// checked.
			return grundBFAInfo || grundWunschNachAV || grundWeiterer;
		}

		public Object Clone() 
		{
			// The shallow copy first copies every field, the two list references included. Strings
			// are immutable in .NET, so sharing the text fields is harmless. The lists, however,
			// must be replaced before anything is added to them.
			Beratungsprotokoll clone = (Beratungsprotokoll) ObjectUtilsJN.shallowCopy(this);
			// Swapping in a fresh list here is what keeps the clone apart from the original.
			// Without it, the add calls below would append the copies to the original's own list
			// and double its length.
			clone.setListVertraege(new ListJN<Vertrag>());
			foreach (Vertrag beratungsprotokoll in getListVertraege())
			{
				// Each element is cloned on its own, so editing a Vertrag in the copy does not
				// change the original. How deep that copy goes depends on Vertrag.Clone. A list
				// that was set to null makes this foreach throw a NullReferenceException.
				clone.getListVertraege().add((Vertrag) beratungsprotokoll.Clone());
			}
			// Handled the same way as the Vertrag list: a new list first, then one Clone per
			// element, keeping the original order.
			clone.setListWeiterePersonen(new ListJN<WeiterePerson>());
			foreach (WeiterePerson weiterePerson in getListWeiterePersonen())
			{
				clone.getListWeiterePersonen().add((WeiterePerson) weiterePerson.Clone());
			}
			
			return clone;
		}
		
		// ************ ADD START ************
		
		protected override void cleanUp() 
		{
			// Only marks the object as dirty through the base class's setDirty. No field or list
			// is reset here.
			setDirty(true);
		}
		// ************ ADD ENDE ************
		
		
		public bool KundenbedarfAnalyse
		{
			///<returns>
			///kundenbedarfAnalyse
			///</returns>
			get { return kundenbedarfAnalyse; }
			///<param name="KundenbedarfAnalyse">
			///kundenbedarfAnalyse
			///</param>
			set { kundenbedarfAnalyse = value; }
		}//End Of isKundenbedarfAnalyse Property
		
		/// <summary>
		/// Like every property below, this one reads and writes the same field as its get/set/is
		/// method pair, so code using either style sees the same value.
		/// </summary>
		public bool KundenbedarfStaatlicheFoerderung
		{
			///<returns>kundenbedarfStaatlicheFoerderung</returns>
			get { return kundenbedarfStaatlicheFoerderung; }
			///<param name="KundenbedarfStaatlicheFoerderung">
			///kundenbedarfStaatlicheFoerderung
			///</param>
			set { kundenbedarfStaatlicheFoerderung = value; }
		}//End Of isKundenbedarfStaatlicheFoerderung Property
		
		public bool KundenbedarfWeitererWunsch
		{
			///<returns>kundenbedarfWeitererWunsch</returns>
			get { return kundenbedarfWeitererWunsch; }
			///<param name="KundenbedarfWeitererWunsch">
			///kundenbedarfWeitererWunsch
			///</param>
			set { kundenbedarfWeitererWunsch = value; }
		}//End Of isKundenbedarfWeitererWunsch Property
		
		public String KundenbedarfWeitererWunschText
		{
			///<returns>kundenbedarfWeitererWunschText</returns>
			get { return kundenbedarfWeitererWunschText; }
			///<param name="KundenbedarfWeitererWunschText">
			///kundenbedarfWeitererWunschText
			///</param>
			set { kundenbedarfWeitererWunschText = value; }
		}//End Of isKundenbedarfWeitererWunschText Property
		
		public bool EntscheidungKundeEmpfehlung
		{
			///<returns>entscheidungKundeEmpfehlung</returns>
			get { return entscheidungKundeEmpfehlung; }
			///<param name="EntscheidungKundeEmpfehlung">
			///entscheidungKundeEmpfehlung
			///</param>
			set { entscheidungKundeEmpfehlung = value; }
		}//End Of isEntscheidungKundeEmpfehlung Property
		
		public bool EntscheidungKundeNein
		{
			///<returns>entscheidungKundeNein</returns>
			get { return entscheidungKundeNein; }
			///<param name="EntscheidungKundeNein">
			///entscheidungKundeNein
			///</param>
			set { entscheidungKundeNein = value; }
		}//End Of isEntscheidungKundeNein Property
		
		public String TxtEntscheidungKundeNein
		{
			///<returns>txtEntscheidungKundeNein</returns>
			get { return txtEntscheidungKundeNein; }
			///<param name="TxtEntscheidungKundeNein">
			///txtEntscheidungKundeNein
			///</param>
			set { txtEntscheidungKundeNein = value; }
		}//End Of isTxtEntscheidungKundeNein Property
		
		public bool AnwesendBerater
		{
			///<returns>anwesendBerater</returns>
			get { return anwesendBerater; }
			///<param name="AnwesendBerater">
			///anwesendBerater
			///</param>
			set { anwesendBerater = value; }
		}//End Of isAnwesendBerater Property
		
		public bool AnwesendInteressent
		{
			///<returns>anwesendInteressent</returns>
			get { return anwesendInteressent; }
			///<param name="AnwesendInteressent">
			///anwesendInteressent
			///</param>
			set { anwesendInteressent = value; }
		}//End Of isAnwesendInteressent Property
		
		public bool AnwesendEhepartner
		{
			///<returns>anwesendEhepartner</returns>
			get { return anwesendEhepartner; }
			///<param name="AnwesendEhepartner">
			///anwesendEhepartner
			///</param>
			set { anwesendEhepartner = value; }
		}//End Of isAnwesendEhepartner Property
		
		public bool AnwesendWeiterePersonen
		{
			///<returns>anwesendWeiterePersonen</returns>
			get { return anwesendWeiterePersonen; }
			///<param name="AnwesendWeiterePersonen">
			///anwesendWeiterePersonen
			///</param>
			set { anwesendWeiterePersonen = value; }
		}//End Of isAnwesendWeiterePersonen Property
		
		/// <summary>
		/// Reads and writes anzahlWeiterePersonen directly, with no range check. Zero or a negative
		/// number is stored as given and has no effect on the list.
		/// </summary>
		public int AnzahlWeiterePersonen
		{
			///<returns>anzahlWeiterePersonen</returns>
			get { return anzahlWeiterePersonen; }
			///<param name="AnzahlWeiterePersonen">
			///anzahlWeiterePersonen
			///</param>
			set { anzahlWeiterePersonen = value; }
		}//End Of isAnzahlWeiterePersonen Property
		
		/// <summary>
		/// The getter casts the stored IListJN to ListJN. If setListWeiterePersonen stored some
		/// other IListJN implementation, reading this property throws InvalidCastException, while
		/// getListWeiterePersonen still works.
		/// </summary>
		public ListJN<WeiterePerson> ListWeiterePersonen
		{
			///<returns>listWeiterePersonen</returns>
			get { return (ListJN<WeiterePerson>) listWeiterePersonen; }
			///<param name="ListWeiterePersonen">
			/// listWeiterePersonen
			///</param>
			set { listWeiterePersonen = value; }
		}//End Of isListWeiterePersonen Property
		
		public bool OrtInteressent
		{
			///<returns>ortInteressent</returns>
			get { return ortInteressent; }
			///<param name="OrtInteressent">
			///ortInteressent
			///</param>
			set { ortInteressent = value; }
		}//End Of isOrtInteressent Property
		
		public bool OrtBerater
		{
			///<returns>ortBerater</returns>
			get { return ortBerater; }
			///<param name="OrtBerater">
			///ortBerater
			///</param>
			set { ortBerater = value; }
		}//End Of isOrtBerater Property
		
		public bool OrtArbeitgeber
		{
			///<returns>ortArbeitgeber</returns>
			get { return ortArbeitgeber; }
			///<param name="OrtArbeitgeber">
			///ortArbeitgeber
			///</param>
			set { ortArbeitgeber = value; }
		}//End Of isOrtArbeitgeber Property
		
		public bool OrtSonstiger
		{
			///<returns>ortSonstiger</returns>
			get { return ortSonstiger; }
			///<param name="OrtSonstiger">
			///ortSonstiger
			///</param>
			set { ortSonstiger = value; }
		}//End Of isOrtSonstiger Property
		
		public String TxtSonstigerOrt
		{
			///<returns>txtSonstigerOrt</returns>
			get { return txtSonstigerOrt; }
			///<param name="TxtSonstigerOrt">
			///txtSonstigerOrt
			///</param>
			set { txtSonstigerOrt = value; }
		}//End Of isTxtSonstigerOrt Property
		
		public bool AnlassKundenwunsch
		{
			///<returns>anlassKundenwunsch</returns>
			get { return anlassKundenwunsch; }
			///<param name="AnlassKundenwunsch">
			/// anlassKundenwunsch
			///</param>
			set { anlassKundenwunsch = value; }
		}//End Of isAnlassKundenwunsch Property
		
		public bool AnlassWunschArbeitnehmer
		{
			///<returns>anlassWunschArbeitnehmer</returns>
			get { return anlassWunschArbeitnehmer; }
			///<param name="AnlassWunschArbeitnehmer">
			/// anlassWunschArbeitnehmer
			///</param>
			set { anlassWunschArbeitnehmer = value; }
		}//End Of isAnlassWunschArbeitnehmer Property
		
		public bool AnlassWunschArbeitgeber
		{
			///<returns>anlassWunschArbeitgeber</returns>
			get { return anlassWunschArbeitgeber; }
			///<param name="AnlassWunschArbeitgeber">
			///anlassWunschArbeitgeber
			///</param>
			set { anlassWunschArbeitgeber = value; }
		}//End Of isAnlassWunschArbeitgeber Property
		
		public bool AnlassEmpfehlungBerater
		{
			///<returns>anlassEmpfehlungBerater</returns>
			get { return anlassEmpfehlungBerater; }
			///<param name="AnlassEmpfehlungBerater">
			///anlassEmpfehlungBerater
			///</param>
			set { anlassEmpfehlungBerater = value; }
		}//End Of isAnlassEmpfehlungBerater Property
		
		public bool AnlassSonstiger
		{
			///<returns>anlassSonstiger</returns>
			get { return anlassSonstiger; }
			///<param name="AnlassSonstiger">
			///anlassSonstiger
			///</param>
			set { anlassSonstiger = value; }
		}//End Of isAnlassSonstiger Property
		
		public String TxtSonstigerAnlass
		{
			///<returns>txtSonstigerAnlass</returns>
			get { return txtSonstigerAnlass; }
			///<param name="TxtSonstigerAnlass">
			///txtSonstigerAnlass
			///</param>
			set { txtSonstigerAnlass = value; }
		}//End Of isTxtSonstigerAnlass Property
		
		public bool GrundBFAInfo
		{
			///<returns>grundBFAInfo</returns>
			get { return grundBFAInfo; }
			///<param name="GrundBFAInfo">
			/// grundBFAInfo
			///</param>
			set { grundBFAInfo = value; }
		}//End Of isGrundBFAInfo Property
		
		public bool GrundWunschNachAV
		{
			///<returns>grundWunschNachAV</returns>
			get { return grundWunschNachAV; }
			///<param name="GrundWunschNachAV">
			///grundWunschNachAV
			///</param>
			set { grundWunschNachAV = value; }
		}//End Of isGrundWunschNachAV Property
		
		public bool GrundWeiterer
		{
			///<returns>grundWeiterer</returns>
			get { return grundWeiterer; }
			///<param name="GrundWeiterer">
			///grundWeiterer
			///</param>
			set { grundWeiterer = value; }
		}//End Of isGrundWeiterer Property

		public String TxtWeitererGrund
		{
			///<returns>txtWeitererGrund</returns>
			get { return txtWeitererGrund; }
			///<param name="TxtWeitererGrund">
			///txtWeitererGrund
			///</param>
			set { txtWeitererGrund = value; }
		}//End Of isTxtWeitererGrund Property
		
		/// <summary>
		/// Same cast rule as ListWeiterePersonen: the getter works only while the field holds a
		/// ListJN, which is always the case for lists created by the constructor or by Clone.
		/// </summary>
		public ListJN<Vertrag> ListVertraege
		{
			///<returns>listVertraege</returns>
			get { return (ListJN<Vertrag>) listVertraege; }
			///<param name="ListVertraege">
			///listVertraege
			///</param>
			set { listVertraege = value; }
		}//End Of isListVertraege Property
		
		public String RatWeitererText
		{
			///<returns>ratWeitererText</returns>
			get { return ratWeitererText; }
			///<param name="RatWeitererText">
			///ratWeitererText
			///</param>
			set { ratWeitererText = value; }
		}//End Of isRatWeitererText Property
		
		public bool RatWeiterer
		{
			///<returns>ratWeiterer</returns>
			get { return ratWeiterer; }
			///<param name="RatWeiterer">
			///ratWeiterer
			///</param>
			set { ratWeiterer = value; }
		}//End Of isRatWeiterer Property
		
		public bool RatEmpfehlung
		{
			///<returns>ratEmpfehlung</returns>
			get { return ratEmpfehlung; }
			///<param name="RatEmpfehlung">
			///ratEmpfehlung
			///</param>
			set { ratEmpfehlung = value; }
		}//End Of isRatEmpfehlung Property
		
		public bool UebergabeAnalyse
		{
			///<returns>uebergabeAnalyse</returns>
			get { return uebergabeAnalyse; }
			///<param name="UebergabeAnalyse">
			///uebergabeAnalyse
			///</param>
			set { uebergabeAnalyse = value; }
		}//End Of isUebergabeAnalyse Property
		
		public bool WeitereAnmerkungen
		{
			///<returns>weitereAnmerkungen</returns>
			get { return weitereAnmerkungen; }
			///<param name="WeitereAnmerkungen">
			///weitereAnmerkungen
			///</param>
			set { weitereAnmerkungen = value; }
		}//End Of isWeitereAnmerkungen Property
		
		/// <summary>
		/// Backs the anmerkungenText field, the same one used by getAnmerkungenText and
		/// setAnmerkungenText. The weitereAnmerkungen flag is stored on its own and is not tied to
		/// whether this text is empty.
		/// </summary>
		public String AnmerkungenText
		{
			///<returns>anmerkungenText</returns>
			get { return anmerkungenText; }
			///<param name="AnmerkungenText">
			///anmerkungenText
			///</param>
			set { anmerkungenText = value; }
		}//End Of isAnmerkungenText Property
    }//End Of Class Beratungsprotokoll
	
}//End Of namespace Common_Core.Model.SzenarioDaten
