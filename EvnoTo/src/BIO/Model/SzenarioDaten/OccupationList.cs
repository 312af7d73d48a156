/*
 * Loads two occupation tables from embedded XML resources once, in the constructor, and answers
 * lookups by occupation name against them. Both lookups scan the list linearly with an exact,
 * case-sensitive string match. A miss returns a freshly created empty entry instead of null, so
 * callers use the isBerufsVorhanden methods to tell a miss from a hit. The static getBerufClassBU
 * reads one integer column of a BU entry, chosen from the education level and the desk-work share.
 */
using System;
using System.Xml.Serialization;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Core.Util;
using EducationLevels = SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels;
using DeskworkAllocation = SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    public class OccupationList
    {
        /// <summary>
        /// Set only in the constructor; the getters hand out these same list instances.
        /// </summary>
        private readonly IListJN<OccupationGFVSKV> occupationListGFVSKV;
        private readonly IListJN<OccupationBU> occupationListBU;

        /// <summary>
        /// Reads the VALBERELOccupationGFVSKV.xml and the VALBERELOccupationBU.xml
        /// </summary>
        public OccupationList()
        {
            // The using block disposes the reader after deserialising. Setting XmlResolver to null
            // stops external resources referenced by the XML from being resolved. XmlSerializer
            // throws if the resource does not match the ListJN layout.
            using (var reader = new System.Xml.XmlTextReader(ResourceHelper.getResourceStream("VALBERELOccupationGFVSKV.xml")))
            {
                reader.XmlResolver = null;
                occupationListGFVSKV =
                    (IListJN<OccupationGFVSKV>)new XmlSerializer(typeof(ListJN<OccupationGFVSKV>)).Deserialize(reader);
            }
            using (var reader = new System.Xml.XmlTextReader(ResourceHelper.getResourceStream("VALBERELOccupationBU.xml")))
            {
                reader.XmlResolver = null;
                occupationListBU =
                    (IListJN<OccupationBU>)new XmlSerializer(typeof(ListJN<OccupationBU>)).Deserialize(reader);
            }
        }

        /// <summary>
        /// Returns -1 when the education level is not one of the listed cases or the desk-work
        /// share matches no case.
        /// </summary>
        public static int getBerufClassBU(OccupationBU occupationBU, EducationLevels educationLevel, DeskworkAllocation deskWorkAllocartion)
        {
            int classBU = -1;

            switch (educationLevel)
            {
                // Example: AlgemeineHochschulreife with Über75Prozent yields the Berufsgruppe
                // column, while Von25bis75Prozent and unter25Prozent both yield Office25.
                case EducationLevels.AlgemeineHochschulreife:
                    switch (deskWorkAllocartion)
                    {
                        case DeskworkAllocation.Über75Prozent:
                            classBU = occupationBU.Berufsgruppe;
                            break;
                        case DeskworkAllocation.Von25bis75Prozent:
                        case DeskworkAllocation.unter25Prozent:
                            classBU = occupationBU.Office25;
                            break;
                        case DeskworkAllocation.über75Prozent_ohneKundenkontakt:
                            classBU = occupationBU.Office75;
                            break;
                        default:
                            break;
                    }
                    break;
                // All academic-type levels share one mapping. Example: unter25Prozent yields
                // Office25Academic and über75Prozent_ohneKundenkontakt yields Office75Academic.
                case EducationLevels.abgeschlosseneHochschulausbildung:
                case EducationLevels.FachhochschulreifeFachhochschulabschluss:
                case EducationLevels.AbgeschlosseneHochschulausbildung_mitKundenkontakt:
                case EducationLevels.AbgeschlosseneHochschulausbildung_ohneKundenkontakt:
                    switch (deskWorkAllocartion)
                    {
                        case DeskworkAllocation.Über75Prozent:
                            classBU = occupationBU.Academic;
                            break;
                        case DeskworkAllocation.Von25bis75Prozent:
                        case DeskworkAllocation.unter25Prozent:
                            classBU = occupationBU.Office25Academic;
                            break;
                        case DeskworkAllocation.über75Prozent_ohneKundenkontakt:
                            classBU = occupationBU.Office75Academic;
                            break;
                        default:
                            break;
                    }
                    break;
             }
            return classBU;
        }

        public IListJN<OccupationGFVSKV> getOccupationListGFVSKV()
        {
            return occupationListGFVSKV;
        }

        public IListJN<OccupationBU> getOccupationListBU()
        {
            return occupationListBU;
        }

        /// <summary>
        /// String equality with == is ordinal and case-sensitive, so "Koch" does not match "koch";
        /// a null key matches an entry whose Name is null.
        /// </summary>
        public bool isBerufsVorhandenGFVSKV(String berufKey)
        {
            foreach (var occupationGFVSKV in occupationListGFVSKV)
            {
                if (occupationGFVSKV.Name == (berufKey))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Returns the first entry with that name; on a miss, a new instance with null strings and
        /// SKV 0.
        /// </summary>
        public OccupationGFVSKV getOccupationGFVSKV(String berufKey)
        {
            foreach (var occupationGFVSKV in occupationListGFVSKV)
            {
                if (occupationGFVSKV.Name == (berufKey))
                {
                    return occupationGFVSKV;
                }
            }
            return new OccupationGFVSKV();
        }

        public bool isBerufsVorhandenBU(String berufKey)
        {
            foreach (var occupationBU in occupationListBU)
            {
                if (occupationBU.Name == (berufKey))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Same lookup as for the GFVSKV list; on a miss, all integer columns of the new instance
        /// are 0, not -1.
        /// </summary>
        public OccupationBU getOccupationBU(String berufKey)
        {
            foreach (var occupationBU in occupationListBU)
            {
                if (occupationBU.Name == (berufKey))
                {
                    return occupationBU;
                }
            }
            return new OccupationBU();
        }

        /// <summary>
        /// Public settable properties and the implicit parameterless constructor are what
        /// XmlSerializer needs to fill these entries.
        /// </summary>
        public class OccupationGFVSKV
        {
            public string Name { get; set; }
            public string GFV { get; set; }
            public int SKV { get; set; }
        }

        /// <summary>
        /// The integer columns Berufsgruppe, Academic, Office25, Office75, Office25Academic and
        /// Office75Academic are the ones getBerufClassBU chooses between.
        /// </summary>
        public class OccupationBU
        {
            public string Name { get; set; }
            public string BFA { get; set; }
            public int Berufsgruppe { get; set; }
            public int Academic { get; set; }
            public int Office25 { get; set; }
            public int Office75 { get; set; }
            public int Office25Academic { get; set; }
            public int Office75Academic { get; set; }
            public int Gefahrenstoffe { get; set; }
            public int Altersgrenze { get; set; }
            public string ZielberufGFVSKV { get; set; }
            public int Kategorie { get; set; }
        }
    }
}
