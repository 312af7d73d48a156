/*
 * Provides the ASt result-table data. Besides what the base AuswertungTabellenData holds, it keeps
 * a list of six named analysis entries, one for each of private Rente Kapital, Aktienfonds and
 * Rentenfonds in Ansparphase and in Leistungsphase. The constructor fills the defaults, callers
 * look entries up by the name constants, and clearSelected unmarks all of them.
 */
using System;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Tool_Core.ASt.Model.SzenarioDaten
{
    public class AuswertungTabellenDataASt : AuswertungTabellenData
    {
        /// <summary>
        /// Lookup keys for getAnalyseAStWege; each one matches one entry created by
        /// fillDefaultsASt.
        /// </summary>
        public const String PRIVATERENTEKAPITALANSPARPHASE = "PRIVATE_RENTE_KAPITAL_ANSPARPHASE";
        public const String PRIVATERENTEKAPITALLEISTUNGSPHASE = "PRIVATE_RENTE_KAPITAL_LEISTUNGSPHASE";
        public const String AKTIENFONDSANSPARPHASE = "AKTIENFONDS_ANSPARPHASE";
        public const String AKTIENFONDSLEISTUNGSPHASE = "AKTIENFONDS_LEISTUNGSPHASE";
        public const String RENTENFONDSANSPARPHASE = "RENTENFONDS_ANSPARPHASE";
        public const String RENTENFONDSLEISTUNGSPHASE = "RENTENFONDS_LEISTUNGSPHASE";
        private IListJN<AuswertungDataObjekt> analysenAStWege;

        public AuswertungTabellenDataASt()
            : base()
        {
            analysenAStWege = new ListJN<AuswertungDataObjekt>();
            fillDefaultsASt();
        }

        /// <summary>
        /// Linear search that returns the first entry whose name equals the argument exactly, with
        /// case counting. It returns null when no entry matches.
        /// </summary>
        public AuswertungDataObjekt getAnalyseAStWege(String analyse)
        {
            foreach (AuswertungDataObjekt analyseDaten in analysenAStWege)
            {
                if (analyseDaten.getName().Equals(analyse))
                {
                    return analyseDaten;
                }
            }
            return null;
        }

        public void setAnalysenAStWege(IListJN<AuswertungDataObjekt> value)
        {
            // Replaces the whole list; the defaults are not added again, so lookups see only the
            // given entries.
            this.analysenAStWege = value;
        }

        public IListJN<AuswertungDataObjekt> getAnalysenAStWege()
        {
            return analysenAStWege;
        }

        public void clearSelected()
        {
            foreach (AuswertungDataObjekt analyseDaten in analysenAStWege)
            {
                analyseDaten.setSelected(false);
            }
        }

        private void fillDefaultsASt()
        {
            // Clearing first keeps the six defaults from being added twice. They get ids 1 to 6 in
            // this order, each with its name constant and display label.
            analysenAStWege.clear();
            
            AuswertungDataObjekt a1 = new AuswertungDataObjekt(1, PRIVATERENTEKAPITALANSPARPHASE, "private Rente Kapitalleistung", false, true, true);
            analysenAStWege.add(a1);
            a1 = new AuswertungDataObjekt(2, PRIVATERENTEKAPITALLEISTUNGSPHASE, "private Rente Kapitalleistung - Leistungsphase", false, true, true);
            analysenAStWege.add(a1);
            a1 = new AuswertungDataObjekt(3, AKTIENFONDSANSPARPHASE, "Aktienfonds - Ansparphase", false, true, true);
            analysenAStWege.add(a1);
            a1 = new AuswertungDataObjekt(4, AKTIENFONDSLEISTUNGSPHASE, "Aktienfonds - Leistungsphase", false, true, true);
            analysenAStWege.add(a1);
            a1 = new AuswertungDataObjekt(5, RENTENFONDSANSPARPHASE, "Rentenfonds - Ansparphase", false, true, true);
            analysenAStWege.add(a1);
            a1 = new AuswertungDataObjekt(6, RENTENFONDSLEISTUNGSPHASE, "Rentenfonds - Leistungsphase", false, true, true);
            analysenAStWege.add(a1);
        }
    }
}
