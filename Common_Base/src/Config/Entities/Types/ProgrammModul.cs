/*
 * Describes one program module of the configuration. It holds a name and identifier, an index that
 * sets the sort order, a navigation list of NavigationEntry items, the ClassReferences
 * SzenarioKlasse and AuswertungTabellenKlasse, and calculation settings with defaults. Each
 * setting can be reached through a get/set method pair and through a property over the same field,
 * so both views stay in step. CompareTo orders modules by index only, and ToString returns the
 * program name.
 */
using System;
using System.Xml.Serialization;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Data.Interfaces;
using EvraRia.Util;

namespace Common_Base.Config.Entities.Types
{
    [Serializable]
    public class ProgrammModul : IComparableJN<ProgrammModul>
    {
        /// <summary>
        /// Name and identifier start as empty strings, not null.
        /// </summary>
        private String programmName = String.Empty;
        private String programmIdentifier = String.Empty;
        /// <summary>
        /// Typed as IListJN, but only the constructor and the Navigation property setter assign it,
        /// both with a ListJN, so the cast in the Navigation getter holds.
        /// </summary>
        private IListJN<NavigationEntry> navigation;
        private int index;
        private ClassReference auswertungTabellenKlasse;
        private ClassReference szenarioKlasse;

        /// <summary>
        /// Both flags start true, as does berechnungSteuerersparnisNachEinkommensteuer below; a
        /// module whose setters are never called keeps these values.
        /// </summary>
        private bool rentenbeginnEhePartnerWirdBerechnet = true;
        private bool autocreateGRVEhePartner = true;
        /// <summary>
        /// Starts at -1, below the maximum's default of 80; setters store any value as given.
        /// </summary>
        private int mindestRentenbeginnalter = -1;
        private int maximalesRentenbeginnalter = 80;
        /// <summary>
        /// Two thirds as a decimal literal, rounded in the last of its 28 places. For example, 1500
        /// times this factor gives 1000.00 after rounding to two places.
        /// </summary>
        private decimal anpassungsfaktorRentenbedarfBeiWegfallPartner = 0.6666666666666666666666666667m;
        /// <summary>
        /// The table template file defaults to ReportvorlageTabellen.doc, whereas reportVorlage has
        /// no default and stays null.
        /// </summary>
        private String filenameAuswertungTabellenVorlage = "ReportvorlageTabellen.doc";
        private bool berechnungSteuerersparnisNachEinkommensteuer = true;
        private String reportVorlage;
        /// <summary>
        /// Not initialized, so it holds the enum's zero value until set.
        /// </summary>
        private UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart;
        
        /// <summary>
        /// Creates both ClassReferences with empty class and assembly names, plus an empty
        /// navigation list, so their getters return non-null objects on a new module until a setter
        /// assigns null.
        /// </summary>
        public ProgrammModul()
        {
            auswertungTabellenKlasse = new ClassReference();
            szenarioKlasse = new ClassReference();
            navigation = new ListJN<NavigationEntry>();
        }

        /// <summary>
        /// Chains to the parameterless constructor, so the references and the navigation list exist
        /// before the index is stored.
        /// </summary>
        public ProgrammModul(int index): this()
        {
            this.index = index;
        }

        /// <summary>
        /// Orders by index alone through IntegerUtilJN.compare, so two modules with the same index
        /// compare as equal even with different names. A null argument throws
        /// NullReferenceException at getIndex.
        /// </summary>
        public int CompareTo(ProgrammModul programModul)
        {
            return IntegerUtilJN.compare(index, programModul.getIndex());
        }

        /// <summary>
        /// Returns the program name, which is an empty string on a new module.
        /// </summary>
        public override String ToString()
        {
            return getProgrammName();
        }

        public void setIndex(int value)
        {
            index = value;
        }

        public int getIndex()
        {
            return index;
        }

        public void setProgrammName(String value)
        {
            programmName = value;
        }

        public String getProgrammName()
        {
            return programmName;
        }

        public void setProgrammIdentifier(String value)
        {
            programmIdentifier = value;
        }

        public String getProgrammIdentifier()
        {
            return programmIdentifier;
        }

        public void setSzenarioKlasse(ClassReference value)
        {
            szenarioKlasse = value;
        }

        public ClassReference getSzenarioKlasse()
        {
            return szenarioKlasse;
        }

        public void setAuswertungTabellenKlasse(ClassReference value)
        {
            auswertungTabellenKlasse = value;
        }

        public ClassReference getAuswertungTabellenKlasse()
        {
            return auswertungTabellenKlasse;
        }

        /// <summary>
        /// Returns the stored list itself, so entries a caller adds or removes change this module's
        /// navigation. There is no set method for it, only the Navigation property.
        /// </summary>
        public IListJN<NavigationEntry> getNavigation()
        {
            return navigation;
        }

        public void setRentenbeginnEhePartnerWirdBerechnet(bool value)
        {
            rentenbeginnEhePartnerWirdBerechnet = value;
        }

        public bool isRentenbeginnEhePartnerWirdBerechnet()
        {
            return rentenbeginnEhePartnerWirdBerechnet;
        }
        
        public void setAutocreateGRVEhePartner(bool value)
        {
            autocreateGRVEhePartner = value;
        }

        public bool isAutocreateGRVEhePartner()
        {
            return autocreateGRVEhePartner;
        }

        public void setMindestRentenbeginnalter(int value)
        {
            mindestRentenbeginnalter = value;
        }

        public int getMindestRentenbeginnalter()
        {
            return mindestRentenbeginnalter;
        }
       
        public void setMaximalesRentenbeginnalter(int value)
        {
            maximalesRentenbeginnalter = value;
        }

        public int getMaximalesRentenbeginnalter()
        {
            return maximalesRentenbeginnalter;
        }

        public void setAnpassungsfaktorRentenbedarfBeiWegfallPartner(decimal value)
        {
            anpassungsfaktorRentenbedarfBeiWegfallPartner = value;
        }

        public decimal getAnpassungsfaktorRentenbedarfBeiWegfallPartner()
        {
            return anpassungsfaktorRentenbedarfBeiWegfallPartner;
        }

        public void setFilenameAuswertungTabellenVorlage(String value)
        {
            filenameAuswertungTabellenVorlage = value;
        }

        public String getFilenameAuswertungTabellenVorlage()
        {
            return filenameAuswertungTabellenVorlage;
        }

        public void setBerechnungSteuerersparnisNachEinkommensteuer(bool value)
        {
            berechnungSteuerersparnisNachEinkommensteuer = value;
        }

        public bool isBerechnungSteuerersparnisNachEinkommensteuer()
        {
            return berechnungSteuerersparnisNachEinkommensteuer;
        }

        public void setReportVorlage(String value)
        {
            reportVorlage = value;
        }

        public String getReportVorlage()
        {
            return reportVorlage;
        }

        public UnterjaehrigeVerzinsungsart getUnterjaehrigeVerzinsungsart()
        {
            return unterjaehrigeVerzinsungsart;
        }

        public void setUnterjaehrigeVerzinsungsart(UnterjaehrigeVerzinsungsart unterjaehrigeVerzinsungsart)
        {
            this.unterjaehrigeVerzinsungsart = unterjaehrigeVerzinsungsart;
        }

        public int Index
        {
            get { return index; }
            set { index = value; }
        }

        public String ProgrammName
        {
            get { return programmName; }
            set { programmName = value; }
        }

        public String ProgrammIdentifier
        {
            get { return programmIdentifier; }
            set { programmIdentifier = value; }
        }

        public ClassReference SzenarioKlasse
        {
            get { return szenarioKlasse; }
            set { szenarioKlasse = value; }
        }

        public ClassReference AuswertungTabellenKlasse
        {
            get { return auswertungTabellenKlasse; }
            set { auswertungTabellenKlasse = value; }
        }

        public ListJN<NavigationEntry> Navigation
        {
            get { return (ListJN<NavigationEntry>)navigation; }
            set { navigation = value; }
        }

        public bool RentenbeginnEhePartnerWirdBerechnet
        {
            get { return rentenbeginnEhePartnerWirdBerechnet; }
            set { rentenbeginnEhePartnerWirdBerechnet = value; }
        }

        /// <summary>
        /// The property name is spelled AutocreateGrvEhePartner, while the field and methods write
        /// GRV in capitals.
        /// </summary>
        public bool AutocreateGrvEhePartner
        {
            get { return autocreateGRVEhePartner; }
            set { autocreateGRVEhePartner = value; }
        }

        public int MindestRentenbeginnalter
        {
            get { return mindestRentenbeginnalter; }
            set { mindestRentenbeginnalter = value; }
        }

        public int MaximalesRentenbeginnalter
        {
            get { return maximalesRentenbeginnalter; }
            set { maximalesRentenbeginnalter = value; }
        }

        public decimal AnpassungsfaktorRentenbedarfBeiWegfallPartner
        {
            get { return anpassungsfaktorRentenbedarfBeiWegfallPartner; }
            set { anpassungsfaktorRentenbedarfBeiWegfallPartner = value; }
        }

        public String FilenameAuswertungTabellenVorlage
        {
            get { return filenameAuswertungTabellenVorlage; }
            set { filenameAuswertungTabellenVorlage = value; }
        }

        public bool BerechnungSteuerersparnisNachEinkommensteuer
        {
            get { return berechnungSteuerersparnisNachEinkommensteuer; }
            set { berechnungSteuerersparnisNachEinkommensteuer = value; }
        }

        public String ReportVorlage
        {
            get { return reportVorlage; }
            set { reportVorlage = value; }
        }

        public UnterjaehrigeVerzinsungsart UnterjaehrigeVerzinsungsart
        {
            get { return unterjaehrigeVerzinsungsart; }
            set { unterjaehrigeVerzinsungsart = value; }
        }
    }
}
