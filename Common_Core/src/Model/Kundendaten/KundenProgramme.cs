using System;
using Common_Core.Basisklassen;
using EvraRia.Collection;

namespace Common_Core.Model.Kundendaten
{
    /// <summary>
    /// Holds the customer's current program identifier and saved scenario list. Add, rename and
    /// delete save the whole customer through the shared Kunden instance.
    /// </summary>
    [Serializable]
	public class KundenProgramme
	{		
		private String aktuellesProgrammIdentifier;
        public String AktuellesProgrammIdentifier { get { return (getAktuellesProgrammIdentifier()); } set { setAktuellesProgrammIdentifier(value); } }

        private ListJN<SzenarioInformationen> szenarienListe;
        public ListJN<SzenarioInformationen> SListe { get { return (getSListe()); } set { setSListe(value); } }
		
		public KundenProgramme()
		{
            szenarienListe = new ListJN<SzenarioInformationen>();
        }
		
		/// <summary>
		/// aktuellesProgrammIdentifier setzen
		/// </summary>
		/// <param name="value"></param>
		public void setAktuellesProgrammIdentifier(String value) 
		{
			this.aktuellesProgrammIdentifier = value;
		}
		
		/// <summary>
		/// aktuelleProgrammIdentifier zurueckliefern
		/// </summary>
		/// <returns></returns>
		public String getAktuellesProgrammIdentifier() 
		{
			return this.aktuellesProgrammIdentifier;
		}
		
		/// <summary>
		/// SListe (= SzenarioListe) setzen
		/// </summary>
		/// <param name="value"></param>
		public void setSListe(ListJN<SzenarioInformationen> value) 
		{
			// The list is replaced by reference. Null is accepted here but makes the size calls in
			// the loops throw.
			this.szenarienListe = value;
		}
		
		public ListJN<SzenarioInformationen> getSListe() 
		{
			return this.szenarienListe;
		}
		
		/// <summary>
		/// entfernt die uebergebene Szenarioinfo aus der Liste und speichert direkt den Kunden
		/// Das aus genau einem Grund das macht: bevor das nicht anderst implementiert ist, muss der Kunde direkt gespeicehrt werden sobald
		/// die Szenarioinfos Aktualisiert werden
		/// </summary>
		/// <param name="szenarioGUID">Die Information welche entfernt werden sollte</param>
		public void deleteSzenarioInformation(SzenarioInformationen info) 
		{
			for (int i = 0;i < this.szenarienListe.size();i++) 
			{
				SzenarioInformationen scInfos = this.szenarienListe.get(i);
				// Scenarios are matched by GUID, not by reference. A null GUID in the list throws
				// here. Only the first match is removed, so duplicates of the same GUID remain.
				if (scInfos.getSzenarioGUID().Equals(info.getSzenarioGUID())) 
				{
					this.szenarienListe.remove(i);
					// The save runs only when an entry was actually removed. An unknown GUID
					// leaves the list unchanged and triggers no save.
					Kunden.getInstance(false).saveKunden();
					break;
				}
			}
		}
		
		/// <summary>
		/// liefert die SzenarioInformationen der uebergebenen position
		/// </summary>
		/// <param name="i"></param>
		/// <returns></returns>
		public SzenarioInformationen getSzenarioInformationen(int index) 
		{
			// An out-of-range index throws IndexOutOfRangeException, including for any index on an
			// empty list.
			if (0 <= index && index < this.szenarienListe.size()) 
			{
				return this.szenarienListe.get(index);
			} 
			else 
			{
				throw new IndexOutOfRangeException();
			}
		}
		
		/// <summary>
		/// fuegt die uebergebene Szenarioinfo zur ListJN hinzu und speichert direkt den aktuellen Kunden. Eigentlich macht das
		/// von auesen deine Sinn.
		/// </summary>
		/// <param name="info"></param>
		public void addSzenarioInformation(SzenarioInformationen info)
		{
			addSzenarioInformation(info, true);
		}
		
		/// <summary>
		/// fuegt die uebergebene Szenarioinfo zur ListJN hinzu und speichert direkt den aktuellen Kunden. Eigentlich macht das
		/// von auesen deine Sinn.
		/// </summary>
		/// <param name="info"></param>
		public void addSzenarioInformation(SzenarioInformationen info, bool saveKunde)
		{
			// No duplicate check by GUID, so adding an existing scenario creates a second entry
			// that delete and replace will never reach past the first.
			this.szenarienListe.add(info);
			// Passing false lets callers batch several adds and save once afterwards.
			if (saveKunde) Kunden.getInstance(false).saveKunden();
		}
		
		/// <summary>
		/// Ersetzt die fuer SzenarioInformationen aus der ListJN
		/// </summary>
		/// <param name="info"></param>
		public void replaceSzenarioInformation(SzenarioInformationen info)
		{
			for (int i = 0;i < this.szenarienListe.size();i++) 
			{
				SzenarioInformationen scInfos = this.szenarienListe.get(i);
				if (scInfos.getSzenarioGUID().Equals(info.getSzenarioGUID())) 
				{
					// Only the name is copied onto the stored entry. The stored object stays in
					// place, and all other fields of the passed info are ignored.
					scInfos.setBezeichnung(info.getBezeichnung());
					// save kunde
					Kunden.getInstance(false).saveKunden();
					break;
				}
			}
		}
		
	}
}
