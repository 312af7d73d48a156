using Common_Base.Application;

using Common_Base_Calc.Types.Enums;

using Common_Core.Repository;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

using System;

namespace Common_Core.Model.Kundendaten
{
    /// <summary>
    /// repräsentiert eine KUNDEN
    /// </summary>
    /// <verlauf>
    /// [17.02.2016] - Created;
    /// </verlauf>
    public class Kunden
    {
        /// <summary>
        /// Process-wide cached instance; getInstance(true) throws it away and reloads from the
        /// repository.
        /// </summary>
        private static Kunden instance = null;
        private IListJN<KundenInformationen> kundenInfo;
        private String suchGuid;

        /// <summary>
        /// Geschützter Konstruktor
        /// </summary>
        protected Kunden()
        {
            kundenInfo = new ListJN<KundenInformationen>();
        }

        /// <summary>
        /// Sonderfunktion die eine davon bereitgestellte Instanz entweder refeshed (neu anlegt) oder zurückgibt
        /// </summary>
        /// <param name="refresh">boolean</param>
        /// <returns>Kunden</returns>
        public static Kunden getInstance(Boolean refresh)
        {
            if (refresh)
            {
                instance = null;
            }

            if (instance == null)
            {
                IKundenRepository kundenRepository = RepositoryFactory.getRepository<IKundenRepository>(typeof(IKundenRepository));
                instance = kundenRepository.get();

                // When nothing is stored yet, an empty list is created and saved right away, so it
                // exists for later loads.
                if (instance == null)
                {
                    instance = new Kunden();
                    kundenRepository.persist(instance);
                }
            }

            return instance;
        }

        /// <summary>
        /// Funktion setzt KundenInformationen
        /// </summary>
        /// <param name="value">KundenInformationen</param>
        public void setKundenInfo(ListJN<KundenInformationen> value)
        {
            kundenInfo = value;
        }

        /// <summary>
        /// Funktion liefert KUndenInformationen
        /// </summary>
        /// <returns>KundenInformationen</returns>
        public IListJN<KundenInformationen> getKundenInfo()
        {
            return kundenInfo;
        }

        /// <summary>
        /// Methode fügt eine Kundeninformation hinzu bzw. aktualisiert eine vorhandene
        /// mit derselben ID und speichert die Kunden.
        /// </summary>
        /// <param name="k">KundenInformationen</param>
        public void addKunde(KundenInformationen k)
        {
            suchGuid = k.getKundenGuid();
            int gefunden = -1;

            // Scans the whole list without stopping early, so with duplicate GUIDs the last match
            // is the one updated.
            for (int i = 0; i < getKundenInfo().size(); i++)
            {
                if (getKundenInfo().get(i).getKundenGuid() == suchGuid)
                {
                    gefunden = i;
                }
            }

            if (gefunden >= 0)
            {
                // Only name, first name and birth date are refreshed on an existing entry.
                kundenInfo.get(gefunden).setName(k.getName());
                kundenInfo.get(gefunden).setVorname(k.getVorname());
                kundenInfo.get(gefunden).setGeburtsdatum(k.getGeburtsdatum());
            }
            else
            {
                kundenInfo.add(k);
            }

            saveKunden();
        }

        /// <summary>
        /// Methode entfernt eine Kundeninformation und speichert die Kunden.
        /// </summary>
        /// <param name="k">KundenInformationen</param>
        public void removeKunde(KundenInformationen k)
        {
            kundenInfo.remove(k);
            saveKunden();
        }

        /// <summary>
        /// Methode sucht einen Kunden anhand seiner ID.
        /// </summary>
        /// <param name="guid">String</param>
        /// <returns>KundenInformationen</returns>
        public KundenInformationen findeKunden(String guid)
        {
            // Never returns null: with no match the caller gets a new empty KundenInformationen
            // and must test its GUID itself.
            KundenInformationen suche = new KundenInformationen();

            foreach (KundenInformationen k in this.kundenInfo)
            {
                if (k.getKundenGuid() == guid)
                {
                    suche = k;
                    break;
                }
            }

            return suche;
        }

        /// <summary>
        /// Methode speichert die Kunden über das Kunden-Repository.
        /// </summary>
        public void saveKunden()
        {
            // Nothing is written when CreateFolders is off, so changes then stay in memory only.
            if (AppContextProvider.CreateFolders)
            {
                IKundenRepository kundenRepository = RepositoryFactory.getRepository<IKundenRepository>(typeof(IKundenRepository));
                // Persists the static instance, not this; a Kunden object other than the cached
                // one is not the object that gets saved.
                kundenRepository.persist(instance);
            }
        }

        /// <summary>
        /// Funktion liefert KundeninfoN
        /// </summary>
        public ListJN<KundenInformationen> KundenInfo
        {
            // The cast throws if a different IListJN implementation was assigned.
            get { return (ListJN<KundenInformationen>)getKundenInfo(); }
            set { setKundenInfo(value); }
        }
    }
}
