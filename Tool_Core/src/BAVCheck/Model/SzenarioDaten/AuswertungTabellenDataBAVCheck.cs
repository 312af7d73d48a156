/*
 * Extends the shared evaluation table data with a second list of BAV-route analyses. For each of
 * five routes the list holds an accumulation phase and a payout phase, plus one taxable-income
 * analysis. The constructor fills in these eleven defaults, getAnalyseBAVWege finds an entry by
 * name, and clearSelected resets every entry's selection flag.
 */
using System;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Core.Model.SzenarioDaten;

namespace Tool_Core.BAVCheck.Model.SzenarioDaten
{
    public class AuswertungTabellenDataBAVCheck : AuswertungTabellenData
    {
        #region Analysen Namen

        /// <summary>
        /// Each constant's value equals its name and is used as an entry name in
        /// fillDefaultsBAVCheck, so changing a value here also changes the key that lookups must
        /// use.
        /// </summary>
        public const String PENSIONSKASSE_ANSPARPHASE = "PENSIONSKASSE_ANSPARPHASE";
        public const String PENSIONSKASSE_LEISTUNGSPHASE = "PENSIONSKASSE_LEISTUNGSPHASE";

        public const String PENSIONSFONDS_ANSPARPHASE = "PENSIONSFONDS_ANSPARPHASE";
        public const String PENSIONSFONDS_LEISTUNGSPHASE = "PENSIONSFONDS_LEISTUNGSPHASE";

        public const String UNTERSTUEZUNGSKASSE_ANSPARPHASE = "UNTERSTUEZUNGSKASSE_ANSPARPHASE";
        public const String UNTERSTUEZUNGSKASSE_LEISTUNGSPHASE = "UNTERSTUEZUNGSKASSE_LEISTUNGSPHASE";

        public const String DIREKTZUSAGE_ANSPARPHASE = "DIREKTZUSAGE_ANSPARPHASE";
        public const String DIREKTZUSAGE_LEISTUNGSPHASE = "DIREKTZUSAGE_LEISTUNGSPHASE";
        #endregion

        /// <summary>
        /// After setAnalysenBAVWege the list passed in is used as is, without the defaults.
        /// </summary>
        private IListJN<AuswertungDataObjekt> analysenBAVWege;


        public AuswertungTabellenDataBAVCheck() : base()
        {
            analysenBAVWege = new ListJN<AuswertungDataObjekt>();
            fillDefaultsBAVCheck();
        }

        /// <summary>
        /// A linear scan returns the first entry whose name matches the argument exactly, or null
        /// when none does. With duplicate names the earlier entry wins, and an entry with a null
        /// name makes the call throw.
        /// </summary>
        public AuswertungDataObjekt getAnalyseBAVWege(String analyse)
        {
            foreach (AuswertungDataObjekt a in analysenBAVWege)
            {
                if (a.getName().Equals(analyse))
                {
                    return a;
                }
            }
            return null;
        }

        #region Getter und Setter

        public void setAnalysenBAVWege(IListJN<AuswertungDataObjekt> value)
        {
            this.analysenBAVWege = value;
        }

        public IListJN<AuswertungDataObjekt> getAnalysenBAVWege()
        {
            return analysenBAVWege;
        }

        #endregion

        public void clearSelected()
        {
            foreach (AuswertungDataObjekt aux in analysenBAVWege)
            {
                aux.setSelected(false);
            }
        }

        private void fillDefaultsBAVCheck()
        {
            // Clearing first keeps the eleven entries from being appended a second time if this
            // runs again.
            analysenBAVWege.clear();

            // Entries are numbered 1 to 11 in insertion order. The Direktversicherung pair uses
            // literal names rather than constants, so lookups must pass these exact strings,
            // including the space and the trailing I.
            AuswertungDataObjekt aux = new AuswertungDataObjekt(1, "BAV_ANSPARPHASE I", "Direktversicherung - Ansparphase", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(2, "BAV_LEISTUNGSPHASE I", "Direktversicherung - Leistungsphase", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(3, PENSIONSKASSE_ANSPARPHASE, "Pensionskasse - Ansparphase", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(4, PENSIONSKASSE_LEISTUNGSPHASE, "Pensionskasse - Leistungsphase", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(5, PENSIONSFONDS_ANSPARPHASE, "Pensionsfonds - Ansparphase", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(6, PENSIONSFONDS_LEISTUNGSPHASE, "Pensionsfonds - Leistungsphase", false, true, true);
            analysenBAVWege.add(aux);

            // Number 7 is the taxable-income analysis, placed between the Pensionsfonds and
            // Unterstützungskasse pairs, so the route entries are not numbered contiguously.
            aux = new AuswertungDataObjekt(7, "ZU_VERSTEUERNDES_EINKOMMEN", "Ermittlung des zu versteuernden Einkommen", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(8, UNTERSTUEZUNGSKASSE_ANSPARPHASE, "Unterstützungskasse - Ansparphase", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(9, UNTERSTUEZUNGSKASSE_LEISTUNGSPHASE, "Unterstützungskasse - Leistungsphase", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(10, DIREKTZUSAGE_ANSPARPHASE, "Direktzusage - Ansparphase", false, true, true);
            analysenBAVWege.add(aux);

            aux = new AuswertungDataObjekt(11, DIREKTZUSAGE_LEISTUNGSPHASE, "Direktzusage - Leistungsphase", false, true, true);
            analysenBAVWege.add(aux);
        }
    }
}
