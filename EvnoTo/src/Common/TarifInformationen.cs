/*
 * Provides one lazily built, process-wide table that maps tariff names to TarifInfo records
 * holding their document IDs. getInstance creates and fills the table once under a lock, and after
 * that getTarifInfo only reads it. Lookups try the exact name first and then fall back by name
 * prefix for two tariff families, so suffixed variant names still resolve.
 */
using System;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace EvnoTo.Common
{
    public class TarifInformationen
    {
        /// <summary>
        /// volatile makes the write of the fully built instance visible to threads that read it
        /// without taking the lock.
        /// </summary>
        private static volatile TarifInformationen tarifinformationen = null;
        /// <summary>
        /// Keyed by the exact tariff name constants below; it is filled only in
        /// initializeInformation and not changed anywhere else in this class.
        /// </summary>
        private IMapJN<string, TarifInfo> infos;

        private static object lockObject = new object();

        public const string TARIF_GENERATION_PRIVATE = "GENERATION private";
        public const string TARIF_GENERATION_PRIVATE_PLUS = "GENERATION private plus";
        public const string TARIF_FLEXIBLER_KAPITALPLAN = "Flexibler Kapitalplan";
        public const string TARIF_GENERATION_BUSINESS_UK = "GENERATION business UK";
        public const string TARIF_GENERATION_BUSINESS_DV = "GENERATION business DV";
        public const string TARIF_GENERATION_BUSINESS_PZ = "GENERATION business PZ";
        public const string TARIF_GENERATION_BASIC_PLUS = "GENERATION basic plus";
        public const string TARIF_GARANTIERTER_RENTENPLAN = "Garantierter Rentenplan";
        public const string TARIF_GARANTIERTER_RENTENPLAN_BASIS = "Garantierter Rentenplan basis";


        /// <summary>
        /// Uses double-checked locking. The instance is assigned only after initializeInformation has run,
        /// so another thread that skips the lock never sees it while infos is still null.
        /// </summary>
        public static TarifInformationen getInstance()
        {
            if (tarifinformationen == null)
            {
                lock (lockObject)
                {
                    if (tarifinformationen == null)
                    {
                        TarifInformationen instance = new TarifInformationen();
                        instance.initializeInformation();
                        tarifinformationen = instance;
                    }
                }
            }
            return tarifinformationen;
        }

        private void initializeInformation()
        {
            infos = new MapJN<string, TarifInfo>();

            // Several tariffs share the same IDs; all three business variants, for example, use
            // 835. Each entry is still a separate object, so changing one through its setters
            // leaves the others unchanged.
            TarifInfo tariGenPri = new TarifInfo(TARIF_GENERATION_PRIVATE, 
                                                 "135", "https://www.syranor.de/media/annahmerichtlinien-generation-produkte.pdf");
            TarifInfo tariGenPriPlus = new TarifInfo(TARIF_GENERATION_PRIVATE_PLUS, 
                                                 "135", "https://www.syranor.de/media/annahmerichtlinien-generation-produkte.pdf");
            TarifInfo tariFlk = new TarifInfo(TARIF_FLEXIBLER_KAPITALPLAN,
                                                "988", string.Empty);
            TarifInfo tariGenBusUk = new TarifInfo(TARIF_GENERATION_BUSINESS_UK,
                                                 "835", "https://www.syranor.de/media/annahmerichtlinien-generation-produkte.pdf");
            TarifInfo tariGenBusDV = new TarifInfo(TARIF_GENERATION_BUSINESS_DV,
                                                 "835", "https://www.syranor.de/media/annahmerichtlinien-generation-produkte.pdf");
            TarifInfo tariGenBusPZ = new TarifInfo(TARIF_GENERATION_BUSINESS_PZ,
                                                 "835", "https://www.syranor.de/media/annahmerichtlinien-generation-produkte.pdf");
            TarifInfo tariGenBasPlus = new TarifInfo(TARIF_GENERATION_BASIC_PLUS,
                                                   "859", "https://www.syranor.de/media/annahmerichtlinien-generation-produkte.pdf");
            TarifInfo tariGRP = new TarifInfo(TARIF_GARANTIERTER_RENTENPLAN,
                                                 "10590", "10653");
            TarifInfo tariGRPB = new TarifInfo(TARIF_GARANTIERTER_RENTENPLAN_BASIS,
                                                 "10590", "10653");

            // Each record is stored under the name it was built with, so a lookup hits the first
            // branch of getTarifInfo only with exactly these constant strings.
            infos.put(tariGenPri.getTarifName(), tariGenPri);
            infos.put(tariGenPriPlus.getTarifName(), tariGenPriPlus);
            infos.put(tariFlk.getTarifName(), tariFlk);
            infos.put(tariGenBusUk.getTarifName(), tariGenBusUk);
            infos.put(tariGenBusDV.getTarifName(), tariGenBusDV);
            infos.put(tariGenBusPZ.getTarifName(), tariGenBusPZ);
            infos.put(tariGenBasPlus.getTarifName(), tariGenBasPlus);
            infos.put(tariGRP.getTarifName(), tariGRP);
            infos.put(tariGRPB.getTarifName(), tariGRPB);
        }
        /// <summary>
        /// Each recursive call passes an exact key, so the recursion ends after one level.
        /// </summary>
        public TarifInfo getTarifInfo(string tarifName)
        {
            if(infos.containsKey(tarifName))
            {
                return infos.get(tarifName);
            }
            else if(tarifName.StartsWith(TARIF_GARANTIERTER_RENTENPLAN))
            {
                // For example, Garantierter Rentenplan XY is not a key but starts with the
                // constant, so it gets the Garantierter Rentenplan record; Garantierter Rentenplan
                // basis is matched exactly first and keeps its own record.
                return getTarifInfo(TARIF_GARANTIERTER_RENTENPLAN);
            }
            else if (tarifName.StartsWith(TARIF_GENERATION_PRIVATE_PLUS))
            {
                // Only the plus variant has a prefix fallback: GENERATION private XY matches
                // neither prefix and yields null, because it does not start with GENERATION
                // private plus.
                return getTarifInfo(TARIF_GENERATION_PRIVATE_PLUS);
            }
            // Callers must handle null for names that are unknown.
            return null;
        }
    }
}
