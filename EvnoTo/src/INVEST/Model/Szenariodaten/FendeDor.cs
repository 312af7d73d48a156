/*
 * Holds one fund's master data for XML exchange: identifier, name, fund code, group, risk class,
 * link, two ISIN strings and three usage flags. Each value sits in a single private field. A
 * get/set method pair and an attribute property both read and write that field, so a value set by
 * code through one path is seen through the other. Url through FondCode route through the set
 * methods, so any check added to those methods would also run when XML is read.
 */
using EvnoTo.INVEST.Model.Types.Enums;
using Common_Core.Util.Fragen;
using System.Xml;
using System.Xml.Serialization;

namespace EvnoTo.INVEST.Model.Szenariodaten
{
    /// <summary>
    /// Fund master data that is serialised as XML attributes. The Java-style accessors and the
    /// properties share the same fields.
    /// </summary>
    public class FendeDor
    {

        /// <summary>
        /// The string fields have no initial value and stay null until set. XmlSerializer writes no
        /// attribute for a null string, so an unset id produces no Id attribute.
        /// </summary>
        private string id;
        private string name;
        private string fundCode;
        /// <summary>
        /// fondgruppe and risikoklasse are enum value types that start at their zero value.
        /// XmlSerializer always writes them, even when no setter was ever called.
        /// </summary>
        private Fondgruppe fondgruppe;
        private Risikoklasse risikoklasse;
        private string url;
        private string isin;
        private string isinFake;
        /// <summary>
        /// The three usage flags default to true, so a fund is used everywhere unless a flag is set
        /// otherwise.
        /// </summary>
        private bool useInPortfolio = true;
        private bool useInInfo = true;
        private bool useInFlipChart = true;

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor to create instances while
        /// reading. Field initialisers run here, so the three usage flags start as true.
        /// </summary>
        public FendeDor()
        {
        }

        public void setId(string value)
        {
            this.id = value;
        }

        public string getId()
        {
            return this.id;
        }

        public void setName(string value)
        {
            this.name = value;
        }

        public string getName()
        {
            return this.name;
        }

        public void setFondgruppe(Fondgruppe value)
        {
            this.fondgruppe = value;
        }

        public Fondgruppe getFondgruppe()
        {
            return this.fondgruppe;
        }

        public void setRisikoklasse(Risikoklasse value)
        {
            this.risikoklasse = value;
        }

        public Risikoklasse getRisikoklasse()
        {
            return this.risikoklasse;
        }

        public void setUrl(string value)
        {
            this.url = value;
        }

        public string getUrl()
        {
            return this.url;
        }

        public void setIsin(string value)
        {
            this.isin = value;
        }

        public string getIsin()
        {
            return this.isin;
        }

        public void setIsinFake(string value)
        {
            this.isinFake = value;
        }

        public string getIsinFake()
        {
            return this.isinFake;
        }

        public void setUseInPortfolio(bool value)
        {
            // The value is stored without any check. The same applies to every setter in the
            // class.
            this.useInPortfolio = value;
        }

        public bool isUseInPortfolio()
        {
            return this.useInPortfolio;
        }

        public void setUseInInfo(bool value)
        {
            this.useInInfo = value;
        }

        public bool isUseInInfo()
        {
            return this.useInInfo;
        }

        public void setUseInFlipChart(bool value)
        {
            this.useInFlipChart = value;
        }

        public bool isUseInFlipChart()
        {
            return this.useInFlipChart;
        }

        public void setFundCode(string value)
        {
            this.fundCode = value;
        }

        public string getFundCode()
        {
            return this.fundCode;
        }

        /// <summary>
        /// The properties exist so that the XML serializer can read and write each field as an
        /// attribute.
        /// </summary>
        [XmlAttribute]
        public string Id
        {
            get
            {
                return this.id;
            }
            set
            {
                this.id = value;
            }
        }

        /// <summary>
        /// With no name given to XmlAttribute, each attribute takes the property's name. For
        /// example, this property produces Name="...".
        /// </summary>
        [XmlAttribute]
        public string Name
        {
            get
            {
                return this.name;
            }
            set
            {
                this.name = value;
            }
        }

        /// <summary>
        /// An enum attribute is written as the enum member's name. Text that matches no member
        /// makes deserialisation fail.
        /// </summary>
        [XmlAttribute]
        public Fondgruppe Fondgruppe
        {
            get
            {
                return this.fondgruppe;
            }
            set
            {
                this.fondgruppe = value;
            }
        }

        [XmlAttribute]
        public Risikoklasse Risikoklasse
        {
            get
            {
                return this.risikoklasse;
            }
            set
            {
                this.risikoklasse = value;
            }
        }

        /// <summary>
        /// From here on the properties go through the get and set methods instead of using the
        /// fields directly.
        /// </summary>
        [XmlAttribute]
        public string Url
        {
            get
            {
                // Reading the property and calling getUrl return the same field, so they cannot
                // differ.
                return this.getUrl();
            }
            set
            {
                this.setUrl(value);
            }
        }

        [XmlAttribute]
        public string Isin
        {
            get
            {
                return this.getIsin();
            }
            set
            {
                this.setIsin(value);
            }
        }

        [XmlAttribute]
        public string IsinFake
        {
            get
            {
                return this.getIsinFake();
            }
            set
            {
                this.setIsinFake(value);
            }
        }

        /// <summary>
        /// Booleans are written as "true" or "false". If the attribute is missing when XML is read,
        /// the setter is not called, so the flag keeps its initial true. For example, an element
        /// with only UseInInfo="false" yields portfolio true, info false and flip chart true.
        /// </summary>
        [XmlAttribute]
        public bool UseInPortfolio
        {
            get
            {
                return this.isUseInPortfolio();
            }
            set
            {
                this.setUseInPortfolio(value);
            }
        }

        [XmlAttribute]
        public bool UseInInfo
        {
            get
            {
                return this.isUseInInfo();
            }
            set
            {
                this.setUseInInfo(value);
            }
        }

        [XmlAttribute]
        public bool UseInFlipChart
        {
            get
            {
                return this.isUseInFlipChart();
            }
            set
            {
                this.setUseInFlipChart(value);
            }
        }

        /// <summary>
        /// The attribute is named FondCode, while the field and its accessors use fundCode.
        /// </summary>
        [XmlAttribute]
        public string FondCode
        {
            // Both FondCode and getFundCode return the fundCode field, so renaming the attribute
            // would not affect code that uses the methods.
            get
            {
                return this.getFundCode();
            }
            set
            {
                this.setFundCode(value);
            }
        }

    }
}
