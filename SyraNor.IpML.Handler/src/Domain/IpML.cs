// The IpML document model: the quote, its parties and product as the mappers fill them, in the shape XmlSerializer writes.
namespace SyraNor.IpML.Domain
{
    using System;
    using System.Xml.Serialization;

    /// <summary>
    /// XmlSerializer names the root element IpML after the class. It writes version as an attribute
    /// and the other fields as child elements in declaration order, leaving out any field that is
    /// null.
    /// </summary>
    public class IpML
    {
        [XmlAttribute]
        public string version;

        public Header header;

        /// <summary>
        /// XmlElement on an array writes each item as its own person element directly under the
        /// root, with no wrapping element, so a null or empty array writes nothing.
        /// </summary>
        [XmlElement("person")]
        public Person[] person;

        [XmlElement("company")]
        public Company[] company;

        public Applicant applicant;

        [XmlElement("lifeAssured")]
        public LifeAssured[] lifeAssured;

        public Broker broker;

        public Brokerage brokerage;

        public Product product;

        [XmlElement("application")]
        public Section[] application;
    }

    public class Header
    {
        public string identifier;
        /// <summary>
        /// creationTimestamp is a value type with no Specified flag, so it is always written, as
        /// DateTime.MinValue if it was never set.
        /// </summary>
        public DateTime creationTimestamp;
        public string messageVersion;
        public string initiatorId;
        public string recipientId;
        public string status;

        [XmlElement("message")]
        public HeaderMessage[] message;
    }

    public class HeaderMessage
    {
        public string code;
        public string type;
        public string message;
        public string displayText;
        public string relatesTo;
    }

    public class Person
    {
        [XmlAttribute]
        public string id;
        public string title;
        public string firstName;
        public string lastName;
        public string gender;
        public DateTime dateOfBirth;
        /// <summary>
        /// XmlSerializer writes dateOfBirth only while this flag is true and sets the flag when it
        /// reads the element. XmlIgnore keeps the flag itself out of the XML.
        /// </summary>
        [XmlIgnore]
        public bool dateOfBirthSpecified;
        public bool smoker;
        /// <summary>
        /// Because of this flag, a missing smoker element and an explicit false can be told apart:
        /// false is written only when smokerSpecified is true.
        /// </summary>
        [XmlIgnore]
        public bool smokerSpecified;
        public string nationality;
        public string relationshipStatus;
        public string occupation;
        public string occupationStatus;
        public Address address;
        public string email;
        public string telephone;
        public string mobile;
        public string fax;
    }

    public class Company
    {
        [XmlAttribute]
        public string id;
        public string name;
        public Address address;
        public string email;
        public string telephone;
    }

    public class Address
    {
        public string street;
        public string houseNumber;
        public string postCode;
        public string town;
        public string country;
    }

    /// <summary>A reference to a person or company by its id.</summary>
    public class Applicant
    {
        [XmlAttribute]
        public string href;
    }

    public class Broker
    {
        [XmlAttribute]
        public string href;
        public string gpNumber;
        public string IHK;
    }

    public class Brokerage
    {
        [XmlAttribute]
        public string href;
    }

    public class LifeAssured
    {
        [XmlAttribute]
        public string href;
        /// <summary>
        /// type is written as a second attribute on the same element as href.
        /// </summary>
        [XmlAttribute]
        public string type;
    }

    public class Product
    {
        public string name;
        public string version;
        /// <summary>
        /// policyStartDate has no flag and is always written, whereas policyEndDate is written only
        /// while policyEndDateSpecified is true.
        /// </summary>
        public DateTime policyStartDate;
        public DateTime policyEndDate;
        [XmlIgnore]
        public bool policyEndDateSpecified;
        public Duration policyDuration;
        public CalculationBasis calculationBasis;
        /// <summary>
        /// commissionID is a non-nullable enum with no Specified flag, so it is always written by
        /// member name. A product that never sets it writes AutomaticPremiumLoan, the value 0, and
        /// reading a name not in CommissionIDType throws.
        /// </summary>
        public CommissionIDType commissionID;
        public double guaranteedAnnuityFactor;
        /// <summary>
        /// When this flag is false, guaranteedAnnuityFactor is left out even if it holds a non-zero
        /// value.
        /// </summary>
        [XmlIgnore]
        public bool guaranteedAnnuityFactorSpecified;

        [XmlElement("premium")]
        public Premium[] premium;

        [XmlElement("benefit")]
        public Benefit[] benefit;

        [XmlElement("income")]
        public Income[] income;

        [XmlElement("maturityValue")]
        public MaturityValue[] maturityValue;

        [XmlElement("quotationData")]
        public KeyValue[] quotationData;
    }

    public class CalculationBasis
    {
        public string type;
    }

    public class Duration
    {
        public Term term;
        public int retirementAge;
        /// <summary>
        /// retirementAge and lifeLong are each written only while their own flag is true, so a
        /// Duration can carry either one, both or neither.
        /// </summary>
        [XmlIgnore]
        public bool retirementAgeSpecified;
        public bool lifeLong;
        [XmlIgnore]
        public bool lifeLongSpecified;
    }

    public class Term
    {
        /// <summary>
        /// years has no flag, so every Term element contains years, written as 0 if unset.
        /// </summary>
        public int years;
    }

    public class Amount
    {
        [XmlAttribute]
        public string currency;
        /// <summary>
        /// XmlText writes the decimal as the text of the amount element, with currency as its
        /// attribute.
        /// </summary>
        [XmlText]
        public decimal value;
    }

    public class Premium
    {
        [XmlAttribute]
        public string type;
        public string frequency;
        public Amount amount;
    }

    public class Benefit
    {
        [XmlAttribute]
        public string type;
        /// <summary>
        /// Benefit, Income and MaturityValue reuse LifeAssured as a child element, with the same
        /// href and type attributes as the top-level lifeAssured list.
        /// </summary>
        public LifeAssured lifeAssured;
        public Amount amount;
        public bool selected;
        /// <summary>
        /// selected is written only while this flag is true.
        /// </summary>
        [XmlIgnore]
        public bool selectedSpecified;
        public Duration duration;
        public string frequency;

        [XmlElement("benefitData")]
        public KeyValue[] benefitData;
    }

    public class Income
    {
        [XmlAttribute]
        public string type;
        public LifeAssured lifeAssured;
        public Amount amount;
        public string frequency;

        [XmlElement("date")]
        public Date[] date;
    }

    public class MaturityValue
    {
        [XmlAttribute]
        public string type;
        public LifeAssured lifeAssured;
        public Amount amount;
        public double rate;
        /// <summary>
        /// rate is written only while rateSpecified is true.
        /// </summary>
        [XmlIgnore]
        public bool rateSpecified;
    }

    public class Date
    {
        [XmlAttribute]
        public string type;
        /// <summary>
        /// The DateTime becomes the text of the date element, with type as its attribute.
        /// </summary>
        [XmlText]
        public DateTime value;
    }

    public class KeyValue
    {
        [XmlAttribute]
        public string id;
        /// <summary>
        /// value is typed object, so XmlSerializer adds an xsi:type attribute, and a primitive such
        /// as a string, int or decimal reads back as that type. A type the serializer has not been
        /// told about fails to serialize.
        /// </summary>
        public object value;
    }

    public class Section
    {
        [XmlAttribute]
        public string id;

        [XmlElement("sectionData")]
        public KeyValue[] sectionData;
    }

    /// <summary>The commission scheme of a product, written by name.</summary>
    public enum CommissionIDType
    {
        /// <summary>
        /// XmlSerializer writes these members by name exactly as declared, so renaming one changes
        /// the XML that is written and read.
        /// </summary>
        AutomaticPremiumLoan,
        AutomaticPremiumLoanWithIndexation,
        BONOnly,
        BONUS2HighYear2to10,
        BONUS30A10B45b,
        BONUS30A10B50,
        BONUS30A15B55,
        BONUS30A15B80,
        BONUS30A25B60,
        BONUS30A30B40,
        CLNOBON,
        CV3X4,
        CV4X4,
        CV5X6,
        CV7X4,
        CV8X0,
        FIVE_ZERO_ZERO,
        FLATZERO,
        FLAT_FEE_INITIAL,
        FLAT_FEE_RENEWAL,
        FrenchCanalOnly,
        GROSS0,
        GROSS1,
        GROSS2,
        Item1,
        Item10,
        Item2,
        Item3,
        Item4,
        Item5,
        Item6,
        Item7,
        Item8,
        Item9,
        Level10Year,
        Level15Year,
        Level20Year,
        ModifiedGrading,
        ModifiedGrading5Year,
        ModifiedLevel,
        NoCommission,
        Non,
        None,
        ONE_FIVE_ZERO_ZERO,
        ONE_FOUR_ZERO_ZERO,
        ONE_ONE_ZERO_ZERO,
        ONE_THREE_ZERO_ZERO,
        ONE_TWO_ZERO_ZERO,
        ONE_ZERO_ZERO_ZERO,
        VALBERELPlacement,
        ZERO,
        flat05pct,
        flat075pct,
        flat1pct,
        fld50,
        fld75,
        nocom,
        vari05pctp1le,
        vari1pctp1le
    }
}
