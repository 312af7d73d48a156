/*
 * Models one retirement provision way as an abstract, serialisable base class; subclasses supply
 * the actual calculation in berechneVersorgungsweg. Inputs are kept twice, once for the VI side
 * and once for the PA side. They cover the contribution, single premium, dynamics, retirement
 * year, payment term, guarantee period, and the entered pension and capital. Many setters raise a
 * data-changed event or mark the object dirty. cleanUp recalculates whenever the object is dirty
 * or has no output, and nearly every output getter calls it before reading the
 * VersorgungswegeOutput for GESAMT, VI or PA, so reading a value can run a full calculation.
 * Several getters derive their result on read instead of returning the field: retirement years are
 * clamped to age bounds, payment terms are capped by the computed savings years, and the guarantee
 * period is limited by the retirement age.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types.Charting.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Basisklassen;
using Common_Core.Basisklassen.Interfaces;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Data.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten
{
    /// <summary>
    /// Subclasses implement berechneVersorgungsweg, isVersorgungswegPrinzipiellAuswaehlbar and
    /// isHatSparleistungMaximalFoerderbar. Validation, change events, the dirty-driven
    /// recalculation and access to the output are all handled in this base class. Only the output
    /// field is excluded from serialisation, so every input field below survives a round trip.
    /// </summary>
    [Serializable]
    public abstract class VersorgungswegRente : AbstractBaseObject, IComparableJN<VersorgungswegRente>, IComparable<VersorgungswegRente>, IChartNettoRenditeAuswahlItem, IVorsorgeWegCore, IVersorgungswegRente, ICloneable
    {
        #region all Attributes

        /// <summary>
        /// Protected, so subclasses can write it directly without the virtual setter. isSupported
        /// reports it only together with isSelektiert, so a supported way that is not selected
        /// still reads as unsupported.
        /// </summary>
        protected bool supported;


        /// <summary>
        /// Sparleistung im aktuellen Jahr
        /// </summary>
        private Decimal sparleistungAktuellesJahr;

        /// <summary>
        /// PA counterpart of sparleistungAktuellesJahr. The raw value stays reachable through
        /// getmSparleistungAktuellesJahr whatever the marital status, while the public PA getter
        /// reads it as 0 for an unmarried customer.
        /// </summary>
        private Decimal sparleistungAktuellesJahrPA;


        /// <summary>
        /// Dynamik fuer die Beitragszahlung zur Sparleistung
        /// </summary>
        private Decimal beitragsDynamikVI;

        /// <summary>
        /// PA counterpart of beitragsDynamikVI. Both dynamics read as 0 while the contribution
        /// variant is SinglePremium, but the stored numbers are kept and come back when the variant
        /// changes.
        /// </summary>
        private Decimal beitragsDynamikPA;

        /// <summary>
        /// Written by setUmsetzung. For company pension types, that setter also marks the sibling
        /// company pension ways of an AVCommonSzenario dirty.
        /// </summary>
        private bool umsetzung;

        /// <summary>
        /// When set, cleanUp skips recalculation, and the pension getters return -1 instead of
        /// reading the output. Kunde_DataChangedEvent also stops marking the way dirty.
        /// </summary>
        private bool ignore;

        /// <summary>
        /// Two setters write this flag. setIstAusgewaehlt only stores it, while
        /// setIstAusgewaehltWidthDataChanged also marks the way dirty when the value really
        /// changes.
        /// </summary>
        private bool istAusgewaehlt;

        /// <summary>
        /// Versorgungswege, die in der Umsetzung berechnet werden.
        /// </summary>
        private bool istSelektiert;

        /// <summary>
        /// Null means the form is derived from the product variant on read. getAnlageform maps
        /// Ertrag to Garantieprodukt and every other case, including a null variant, to
        /// Fondsprodukt.
        /// </summary>
        private Anlageform? anlageform;

        /// <summary>
        /// A single flag shared by the VI and PA retirement-year getters. While it is false, both
        /// return their defaults and ignore the stored user years. setValues also stops overwriting
        /// rentenbeginnJahr once it is true.
        /// </summary>
        private bool rentenbeginnJahrDurchUserGeaendert;

        /// <summary>
        /// Filled from the application settings in the constructor when an application context
        /// exists. The payment-term getters do not use it; they build their time data with annual
        /// payments.
        /// </summary>
        private Zahlungsweise zahlungsweise;


        /// <summary>
        /// VI single premium. It is checked against getMaximalFoerderbarerEinmalBeitrag only when a
        /// customer is set and the way type has a maximum. Betrag objects built for VI carry it as
        /// their single premium.
        /// </summary>
        private Decimal einmalBeitrag;

        /// <summary>
        /// PA single premium, handled like the VI value by setEinmalBeitragPA and attached to the
        /// PA Betrag.
        /// </summary>
        private Decimal einmalBeitragPA;

        /// <summary>
        /// SinglePremium here makes both dynamics read as 0 and disables payment-term shortening.
        /// Any variant other than Standard makes getBeitragsvorgabe report Sparleistung.
        /// </summary>
        private Beitragsvariante beitragsvariante;

        /// <summary>
        /// Stored shortening flag for VI. isBeitragsZahlungsdauerKuerzenVI reports false for
        /// SinglePremium whatever is stored here. While the getter reports false, the stored
        /// payment term is ignored.
        /// </summary>
        private bool beitragsZahlungsdauerKuerzenVI;

        /// <summary>
        /// PA counterpart of beitragsZahlungsdauerKuerzenVI, with the same SinglePremium override
        /// in its getter.
        /// </summary>
        private bool beitragsZahlungsdauerKuerzenPA;


        /// <summary>
        /// Drives most type-dependent branches: the maximum-contribution check, where interest and
        /// cost rates are looked up, the company pension dirty propagation in setUmsetzung, and the
        /// minimum-deferral rule for the payment term.
        /// </summary>
        private Rententyp rententyp = Rententyp.GesetzlicheRente;

        /// <summary>
        /// Rang aus der Versorgungsanalyse
        /// </summary>
        private int rang;


        /// <summary>
        /// Not serialised; after deserialisation the output is null and is recomputed on first
        /// access.
        /// </summary>
        [NonSerialized]
        private VersorgungswegeOutput versorgungswegeOutput;


        /// <summary>
        /// Held as given; the only code here that touches it is setEignung and getEignung.
        /// </summary>
        private Eignung eignung;

        /// <summary>
        /// Starts as Ertrag. The constructor replaces it with the configured default variant when
        /// an application context exists. It is nullable, and a null variant maps to Fondsprodukt
        /// in getAnlageform.
        /// </summary>
        private ProduktVariante? produktVariante = Common_Base_Calc.Types.Enums.ProduktVariante.Ertrag;

        /// <summary>
        /// Starts true and turns false on any call of setProduktVariante or
        /// setProduktVarianteOhneDataChange. The setValues overloads that write produktVariante
        /// directly leave this marker unchanged.
        /// </summary>
        private bool produktVarianteIsDefault = true;


        /// <summary>
        /// Starts at 1.0 and is stored without a check. Its accessors are virtual, so subclasses
        /// may change how the factor is read or kept.
        /// </summary>
        private Decimal faktorSofortSteuerabschlag = 1.0m;

        /// <summary>
        /// 1900-01-01 marks "not set"; the retirement-year getters test for exactly this date.
        /// </summary>
        private DateTimeJN rentenbeginnJahr = new DateTimeJN(1900, 1, 1);

        /// <summary>
        /// PA counterpart of rentenbeginnJahr. getRentenbeginnJahrPA uses it only for a married
        /// customer and only after the shared user-changed flag is set.
        /// </summary>
        private DateTimeJN rentenbeginnJahrPA = new DateTimeJN(1900, 1, 1);

        /// <summary>
        /// While this field holds the 1900-01-01 sentinel, getRentenbeginnJahrDefaultVI returns the
        /// VI retirement date from the customer's base data instead.
        /// </summary>
        private DateTimeJN rentenbeginnJahrDefaultVI = new DateTimeJN(1900, 1, 1);

        /// <summary>
        /// PA default year. With the sentinel, getRentenbeginnJahrDefaultPA returns the PA
        /// retirement date from the customer's base data.
        /// </summary>
        private DateTimeJN rentenbeginnJahrDefaultPA = new DateTimeJN(1900, 1, 1);

        /// <summary>
        /// Stored contribution default for VI. getBeitragsvorgabe returns it only for the Standard
        /// variant. In setValues, a Nettobeitrag default routes the amount through the net-to-gross
        /// conversion.
        /// </summary>
        private Beitragsvorgabe? beitragsvorgabe = Common_Base_Calc.Types.Enums.Beitragsvorgabe.Sparleistung;

        /// <summary>
        /// PA contribution default. Only the VIPA-aware setValues overload reads this field
        /// directly to choose between the net and the gross path.
        /// </summary>
        private Beitragsvorgabe? beitragsvorgabePA = Common_Base_Calc.Types.Enums.Beitragsvorgabe.Sparleistung;

        /// <summary>
        /// Dauer in Jahren
        /// </summary>
        private int beitragsZahlungsdauerVI = -1;

        /// <summary>
        /// PA payment term in years. As with VI, -1 stands for "not set", and the getter then
        /// returns the maximum term computed from the policy start and the retirement year.
        /// </summary>
        private int beitragsZahlungsdauerPA = -1;

        /// <summary>
        /// bevorzugte Art der Repraesentation
        /// </summary>
        private bool monatswerte = true;

        /// <summary>
        /// Written by every setValues overload that takes the flag. The overload with mitDataChange
        /// marks the way dirty when the new flag differs from the stored one.
        /// </summary>
        private bool beitragDurchUserGeaendert;

        /// <summary>
        /// Gewuenschte Bruttorente im aktuellen Jahr (GJ)
        /// </summary>
        private bool istBruttoRenteEingegeben;

        /// <summary>
        /// Annual gross pension entered by the user. setBruttorenteEingegeben also raises
        /// istBruttoRenteEingegeben. setValuesVorgabeWerte fills this field with twelve times the
        /// edit value.
        /// </summary>
        private Decimal bruttorenteEingegeben;
        
        /// <summary>
        /// Gewuenschtes Kapital am Renteneintrittsjahr
        /// </summary>
        private bool istKapitalwertRentenBeginnjahrEingegeben;

        /// <summary>
        /// Known capital at the retirement year. setValuesVorgabeWerte copies the edit value into
        /// it when kapitalAnpassen is set.
        /// </summary>
        private Decimal kapitalwertRentenBeginnjahrBekannt;

        /// <summary>
        /// -1 marks "no user value". The parameterless getter then reads the capital from the VI
        /// output; the VIPA overload returns the raw -1.
        /// </summary>
        private Decimal kapitalwertRentenBeginnjahrBekanntEdit = -1;

        /// <summary>
        /// -1 marks "no user value". getBruttorenteEingegebenEdit then returns the calculated VI
        /// gross pension instead.
        /// </summary>
        private Decimal bruttorenteEingegebenEdit = -1;

        /// <summary>
        /// PA edit pension with the same -1 marker. The fallback is getBruttorentePA, which gives
        /// -1 for an ignored way or an unmarried customer.
        /// </summary>
        private Decimal bruttorenteEingegebenEditPA = -1;

        /// <summary>
        /// PA edit capital with the -1 marker. The fallback reads from the PA output.
        /// </summary>
        private Decimal kapitalwertRentenBeginnjahrBekanntEditPA = -1;


        /// <summary>
        /// While false, getRentensteigerung ignores rentensteigerung and returns the configured
        /// increase for company and private pensions.
        /// </summary>
        private bool istRentensteigerungEingegeben;

        private Decimal rentensteigerung;

        /// <summary>
        /// Starts true and can be replaced from the application settings in the constructor.
        /// isHatMaximaleSparleistung returns this value for a Basisrente, so it decides whether a
        /// Basisrente contribution is capped.
        /// </summary>
        private bool useHatMaximaleSparleistungBasisrente = true;


        /// <summary>
        /// Plain stored value, written and read only through its two accessors.
        /// </summary>
        private Decimal sparleistungRealBeitragNullAktuellesJahr;


        /// <summary>
        /// Beitragsdynamik (zeitlich unabhaengig)
        /// </summary>
        private Decimal beitragsDynamikJahr;

        /// <summary>
        /// Read by setValuesVorgabeWerte and setValuesHBS right after their setter call, to choose
        /// between taking the entered values and clearing them.
        /// </summary>
        private bool renteAnpassen;

        /// <summary>
        /// Read by setValuesVorgabeWerte right after it is set, to choose between taking the
        /// capital edit value and resetting it to -1.
        /// </summary>
        private bool kapitalAnpassen;

        /// <summary>
        /// PA pension increase, returned by getRentensteigerungPA only while
        /// istRentensteigerungEingegebenPA is set.
        /// </summary>
        private Decimal rentensteigerungPA;

        private bool istRentensteigerungEingegebenPA;


        /// <summary>
        /// Gewuenschte Bruttorente im aktuellen Jahr beim Ehegatten (GJ)
        /// </summary>
        private Decimal bruttorenteEingegebenPA;

        /// <summary>
        /// Set by setBruttorenteEingegebenPA and cleared by the PA branch of setValuesVorgabeWerte
        /// when the pension is not adjusted.
        /// </summary>
        private bool istBruttoRenteEingegebenPA;


        /// <summary>
        /// PA counterparts of renteAnpassen and kapitalAnpassen, read by the PA branch of
        /// setValuesVorgabeWerte.
        /// </summary>
        private bool renteAnpassenPA;

        private bool kapitalAnpassenPA;


        /// <summary>
        /// Set and cleared together with kapitalwertRentenBeginnjahrBekanntPA in the PA branch of
        /// setValuesVorgabeWerte.
        /// </summary>
        private bool istKapitalwertRentenBeginnjahrEingegebenPA;


        private Decimal kapitalwertRentenBeginnjahrBekanntPA;


        /// <summary>
        /// Stored presence flag. The getter reports false when the interested party is older than
        /// 68, whatever is stored.
        /// </summary>
        private bool fentatiaFondsVorhanden;

        /// <summary>
        /// Returned only while isFENTATIAFondsVorhanden reports true; otherwise the default share
        /// is returned.
        /// </summary>
        private Decimal anteilFENTATIAFonds;

        /// <summary>
        /// Starts at 1. getAnteilFENTATIAFondsDefault reads it as 0 for an interested party older
        /// than 68.
        /// </summary>
        private Decimal anteilFENTATIAFondsDefault = 1m;

        /// <summary>
        /// Stored and read only through its accessors and the BerechnungViaOBVARA property.
        /// </summary>
        private bool berechnungViaOBVARA;

        /// <summary>
        /// Non-null only while PrintOffer runs its calculation. PrintOffer sets both parameters
        /// before calling berechneVersorgungsweg and clears them afterwards.
        /// </summary>
        private object customerParameterVI;

        /// <summary>
        /// PA counterpart of customerParameterVI, with the same lifetime inside PrintOffer.
        /// </summary>
        private object customerParameterPA;

        /// <summary>
        /// Flag with a change event on every set; the VIPA dispatchers treat anything other than VI
        /// as PA.
        /// </summary>
        private bool beitragsBefreiungBU_VI;

        private bool beitragsBefreiungBU_PA;

        /// <summary>
        /// Returned by getVersicherungsbeginnVI only when versicherungsbeginnChangedVI is set. It
        /// starts as a plain new DateTimeJN and is otherwise replaced on read by a date derived
        /// from the calculation date.
        /// </summary>
        private DateTimeJN versicherungsbeginnVI = new DateTimeJN();

        /// <summary>
        /// Changing this flag raises no event, so switching between the stored and the derived
        /// policy start does not by itself mark the way dirty.
        /// </summary>
        private bool versicherungsbeginnChangedVI;

        private bool versicherungsbeginnChangedPA;

        /// <summary>
        /// PA policy start, returned only while versicherungsbeginnChangedPA is set.
        /// </summary>
        private DateTimeJN versicherungsbeginnPA = new DateTimeJN();

        /// <summary>
        /// Starts at 5 years. The setter and the getter both pass the value through
        /// getValidateRentengarantiezeit, so the stored number can differ from what is read.
        /// </summary>
        private int rentengarantiezeitVI = 5;

        /// <summary>
        /// PA guarantee period with the same default. For an unmarried customer, the PA validation
        /// passes values through unchanged.
        /// </summary>
        private int rentengarantiezeitPA = 5;

        /// <summary>
        /// Code string with a fixed default. setFendeDor raises a change event with the old and the
        /// new code.
        /// </summary>
        private string fendeDor = "XSEIE";

        /// <summary>
        /// Map from string key to int. The getter hands out this instance itself, the setter
        /// replaces the reference without an event, and Clone shares it with the copy.
        /// </summary>
        private MapJN<string, int> valberelCustomFondSelection = new MapJN<string, int>();

        /// <summary>
        /// Both applicants receive the customer in setKunde. An applicant assigned later through
        /// setAntragstellerVI or setAntragstellerPA does not get it until setKunde runs again.
        /// </summary>
        private Antragsteller antragstellerVI = new Antragsteller();
        private Antragsteller antragstellerPA = new Antragsteller();
        /// <summary>
        /// Its setter raises a change event only when the flag is set to true; clearing it stays
        /// silent.
        /// </summary>
        private bool veryDirtyHackVALBEREL;

        #endregion

        #region Konstruktor

        /// <summary>
        /// Protected, so only subclasses create instances. Field initialisers run before this body,
        /// so the configured values replace the field defaults for the payment method, the
        /// Basisrente switch and the product variant.
        /// </summary>
        protected VersorgungswegRente()
        {
            // Configuration defaults are read only when an application context exists; otherwise
            // the field initialisers remain.
            if (AppContextProvider.getApplicationContext() != null)
            {
                // Goes through the Zahlungsweise property and therefore through setZahlungsweise,
                // which raises a change event with the field default as the old value.
                Zahlungsweise = ConfigManager.getInstance().getApplicationSettings().
                    getZahlungsweise();
                UseHatMaximaleSparleistungBasisrente =
                    ConfigManager.getInstance().getApplicationSettings().isUseHatMaximaleSparleistungBasisrente();
                // Writes the field directly instead of calling setProduktVariante, so
                // produktVarianteIsDefault stays true and no event is raised.
                produktVariante = ConfigManager.getInstance().getApplicationSettings().
                    getDefaultProduktVariante_Enum();
            }
        }

        #endregion

        /// <summary>
        /// Abstract. Each concrete way answers this from its own rules; nothing in this base class
        /// calls it.
        /// </summary>
        public abstract bool isVersorgungswegPrinzipiellAuswaehlbar();

        /// <summary>
        /// Abstract flag supplied by each subclass. The contribution check in this class uses
        /// isHatMaximaleSparleistung instead.
        /// </summary>
        public abstract bool isHatSparleistungMaximalFoerderbar();

        /// <summary>
        /// Called by cleanUp, berechneNeu and PrintOffer, and on a null output by
        /// getSparleistungAlleJahre, getVersorgungsweg and getWirkungsgrad. Those getters read
        /// versorgungswegeOutput right after the call, so an implementation has to leave it set.
        /// </summary>
        protected abstract void berechneVersorgungsweg();

        /// <summary>
        /// The base class stores the customer first, then both applicants receive the same
        /// customer.
        /// </summary>
        public override void setKunde(Kunde k)
        {
            base.setKunde(k);
            antragstellerVI.setKunde(k);
            antragstellerPA.setKunde(k);
        }


        /// <summary>
        /// Marks the way dirty and calculates at once. The flag is not cleared here, so the next
        /// cleanUp finds the way dirty and calculates again.
        /// </summary>
        public void berechneNeu()
        {
            setDirty(true);
            berechneVersorgungsweg();
        }

        #region getProdukt
        /// <summary>
        /// Display text looked up in the UI settings by product variant and way type. Subclasses
        /// may override it, and getName returns it for the chart.
        /// </summary>
        public virtual String getProdukt()
        {
            return ConfigManager.getInstance().getApplicationSettings().
                getUiSettings().getVersorgungswege().getText(getProduktVariante(), getRententyp());
        }

        /// <summary>
        /// Whether a report hides the variant is configured per way type only; the variant plays no
        /// part in the lookup.
        /// </summary>
        public bool isHideVarianteInReport()
        {
            return ConfigManager.getInstance().getApplicationSettings().
                getUiSettings().getVersorgungswege().isHideVarianteInReport(getRententyp());
        }


        /// <summary>
        /// Falls back to the default name only when the print text equals string.Empty. A null
        /// print text is returned as it is.
        /// </summary>
        public virtual String getProduktDruckName()
        {
            String produktDruckName = ConfigManager.getInstance().getApplicationSettings().
                    getUiSettings().getVersorgungswege().getTextfuerDruck(getProduktVariante(), getRententyp());

            if (produktDruckName == string.Empty)
            {
                produktDruckName = getProduktDefaultName();
            }

            return produktDruckName;
        }

        /// <summary>
        /// Short name looked up by the same variant and type pair as the display text.
        /// </summary>
        public String getProduktShortName()
        {
            return ConfigManager.getInstance().getApplicationSettings().
                getUiSettings().getVersorgungswege().getProduktShortName(getProduktVariante(), getRententyp());
        }

        /// <summary>
        /// Default name depends on the way type alone. It serves as the print fallback and as the
        /// chart's default name.
        /// </summary>
        public String getProduktDefaultName()
        {
            return ConfigManager.getInstance().getApplicationSettings().
                getUiSettings().getVersorgungswege().getProduktDefaultName(getRententyp());
        }
        #endregion

        /// <summary>
        /// Text for the current variant from the enum text provider. The variant is nullable, and
        /// the provider receives it as it is.
        /// </summary>
        public String getProduktVarianteText()
        {
            return EnumTextPairProvider.getEnumTextPair(getProduktVariante()).getText();
        }

        #region isValideSparleistung

        /// <summary>
        /// Voeerueft, ob die Sparleitung Valide ist
        /// Wenn die Sparleistung nicht Valide ist, wird die Sparleistung auf den maximalen Wert gesetzt
        /// </summary>
        /// <param name="sparleistung">Aktuellen Sparleistung</param>
        /// <param name="vipa">VI/PA</param>
        /// <returns></returns>
        public bool istValideSparleistung(
            Decimal sparleistung, VIPA vipa)
        {
            // The raw field is updated before the check, even when the value later proves too
            // high, so the caller's fallback reads the new value here.
            if (getmSparleistungAktuellesJahr(vipa) != sparleistung)
            {
                // The raw setter is used here, so no event and no marriage check happen at this
                // point.
                setmSparleistungAktuellesJahr(vipa, sparleistung);
                // Dirty is set only when the raw value really changed, so passing the stored value
                // again leaves the flag untouched.
                setDirty(true);
            }

            // Only way types for which isHatMaximaleSparleistung is true are limited at all; for
            // every other type every value is valid.
            if (isHatMaximaleSparleistung())
            {
                // Example with a subclass limit of 2100: an input of 2500 returns false, and the
                // calling setter then stores 2100 instead.
                Decimal maximaleSparleistung = getMaximalFoerderbareSparleistung(vipa);
                return sparleistung <= maximaleSparleistung;
            }
            return true;
        }

        /// <summary>
        /// Works like istValideSparleistung for the single premium. It stores the raw value, marks
        /// dirty on a real change, and compares against getMaximalFoerderbarerEinmalBeitrag only
        /// for way types that have a maximum.
        /// </summary>
        public bool istValiderEinmalBeitrag(
            Decimal einmalbeitrag, VIPA vipa)
        {
            if (getmEinmalBeitrag(vipa) != einmalbeitrag)
            {
                setmEinmalBeitrag(vipa, einmalbeitrag);
                setDirty(true);
            }

            if (isHatMaximaleSparleistung())
            {
                // In the base class the limit is the single premium just stored above, so the
                // comparison holds unless a subclass supplies its own limit.
                Decimal maximalerEinmalBeitrag = getMaximalFoerderbarerEinmalBeitrag(vipa);
                return einmalbeitrag <= maximalerEinmalBeitrag;
            }
            return true;
        }

        #endregion


        /// <summary>
        /// Virtual, and by default equal to the maximum fundable contribution, so overriding
        /// getMaximalFoerderbareSparleistung also changes this value.
        /// </summary>
        public virtual Decimal getHoechstbeitrag(VIPA vipa)
        {
            return getMaximalFoerderbareSparleistung(vipa);
        }

        /// <summary>
        /// The base class returns the field just stored, so the check in istValideSparleistung
        /// always passes here unless a subclass supplies a real limit.
        /// </summary>
        public virtual Decimal getMaximalFoerderbareSparleistung(VIPA vipa)
        {
            Decimal maximalFoerderbar = sparleistungAktuellesJahr;
            if (vipa == VIPA.PA)
            {
                maximalFoerderbar = sparleistungAktuellesJahrPA;
            }
            return maximalFoerderbar;
        }

        /// <summary>
        /// The base version returns the stored single premium for the side. PA is tested
        /// explicitly, so GESAMT reads the VI value here.
        /// </summary>
        public virtual Decimal getMaximalFoerderbarerEinmalBeitrag(VIPA vipa)
        {
            Decimal maximalFoerderbar = einmalBeitrag;
            if (vipa == VIPA.PA)
            {
                maximalFoerderbar = einmalBeitragPA;
            }
            return maximalFoerderbar;
        }


        /// <summary>
        /// Plain store with no event and no dirty flag; only the setValues overload with
        /// mitDataChange compares it and marks the way dirty.
        /// </summary>
        public void setBeitragDurchUserGeaendert(bool value)
        {
            beitragDurchUserGeaendert = value;
        }

        public bool isBeitragDurchUserGeaendert()
        {
            return beitragDurchUserGeaendert;
        }

        #region Sparleistung

        /// <summary>
        /// Virtual. The SparleistungAktuellesJahr property, setNettobeitragVI and several setValues
        /// overloads all route through here.
        /// </summary>
        public virtual void setSparleistungAktuellesJahr(Decimal value)
        {
            // Without a customer the value is stored unchecked and no change event is raised; this
            // happens, for example, while loading data.
            if (getKunde() != null)
            {
                Decimal oldValue = sparleistungAktuellesJahr;
                // The check itself writes the raw field and may mark the way dirty before either
                // branch below runs.
                if (istValideSparleistung(value, VIPA.VI))
                {
                    sparleistungAktuellesJahr = value;
                }
                else
                {
                    // On an invalid value the setter falls back to the limit instead of rejecting
                    // it. The event reports the old value and the value actually stored.
                    sparleistungAktuellesJahr = getMaximalFoerderbareSparleistung(VIPA.VI);
                }

                doDataChangedEvent(oldValue, sparleistungAktuellesJahr);
            }
            else
            {
                // This branch stores the value directly, with no check and no event.
                sparleistungAktuellesJahr = value;
            }
        }

        public virtual Decimal getSparleistungAktuellesJahr()
        {
            return sparleistungAktuellesJahr;
        }


        /// <summary>
        /// PA version of the contribution setter, checked against the PA limit and falling back to
        /// it in the same way as VI.
        /// </summary>
        public virtual void setSparleistungAktuellesJahrPA(Decimal value)
        {
            if (getKunde() != null)
            {
                Decimal oldValue = sparleistungAktuellesJahrPA;
                if (istValideSparleistung(value, VIPA.PA))
                {
                    sparleistungAktuellesJahrPA = value;
                }
                else
                {
                    sparleistungAktuellesJahrPA = getMaximalFoerderbareSparleistung(VIPA.PA);
                }

                doDataChangedEvent(oldValue, sparleistungAktuellesJahrPA);
            }
            else
            {
                // Without a customer the PA value is stored directly, with no check and no event.
                sparleistungAktuellesJahrPA = value;
            }
        }

        public virtual Decimal getSparleistungAktuellesJahrPA()
        {
            // The stored PA value is kept but reads as 0 for an unmarried customer. getKunde must
            // not be null here.
            if (getKunde().isVerheiratet())
            {
                return sparleistungAktuellesJahrPA;
            }
            else
            {
                return 0;
            }
        }


        /// <summary>
        /// Any value other than VI, GESAMT included, is treated as PA by this dispatcher.
        /// </summary>
        public Decimal getSparleistungAktuellesJahr(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getSparleistungAktuellesJahr();
            }
            else
            {
                return getSparleistungAktuellesJahrPA();
            }
        }

        /// <summary>
        /// Dispatches to the full setters, so the customer check, validation and event all apply.
        /// GESAMT is written to the PA side.
        /// </summary>
        public void setSparleistungAktuellesJahr(VIPA vipa, Decimal sparleistung)
        {
            if (vipa == VIPA.VI)
            {
                setSparleistungAktuellesJahr(sparleistung);
            }
            else
            {
                setSparleistungAktuellesJahrPA(sparleistung);
            }
        }

        /// <summary>
        /// Liefert die Gesamtsparleistung beider Antragsteller zurueck.
        /// </summary>
        /// <returns></returns>
        public Decimal getSparleistungAktuellesJahrGesamt()
        {
            // The total includes the PA part only when the customer is married, because the PA
            // getter returns 0 otherwise.
            return getSparleistungAktuellesJahr() + getSparleistungAktuellesJahrPA();
        }


        /// <summary>
        /// These m accessors read and write the raw fields, with no marriage check, validation or
        /// event; they are used by the validation itself.
        /// </summary>
        public Decimal getmSparleistungAktuellesJahr(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return sparleistungAktuellesJahr;
            }
            else
            {
                return sparleistungAktuellesJahrPA;
            }
        }

        /// <summary>
        /// Raw write with the same VI-or-else rule, so GESAMT here also writes the PA field.
        /// </summary>
        public void setmSparleistungAktuellesJahr(VIPA vipa, Decimal sparleistung)
        {
            if (vipa == VIPA.VI)
            {
                sparleistungAktuellesJahr = sparleistung;
            }
            else
            {
                sparleistungAktuellesJahrPA = sparleistung;
            }
        }

        /// <summary>
        /// Builds a Betrag from the VI contribution and dynamics, the year of the VI policy start,
        /// the end year passed in, the VI payment term and the payment count. The dynamics read as
        /// 0 for SinglePremium, and the payment term may trigger a time-data calculation.
        /// </summary>
        public Betrag getSparleistungAktuellesJahrAsBetrag(
            DateTimeJN startdatumAnsparphaseEndjahr, int anzahlZahlungenEndjahr)
        {
            // The 0 is passed as a fixed argument of Betrag; the single premium is set separately
            // afterwards.
            Betrag b = new Betrag(getSparleistungAktuellesJahr(),
                getBeitragsDynamik(),
                getVersicherungsbeginnVI().getYear(),
                startdatumAnsparphaseEndjahr.getYear(),
                0,
                getBeitragsZahlungsdauerVI(),
                anzahlZahlungenEndjahr);
            b.setEinmalbeitrag(getEinmalBeitrag());

            return b;
        }

        /// <summary>
        /// Liefert den aktuellen, monatlichen Sparbeitrag (als Monatsbeitrag) 
        /// der nächsten Jahre als Betrag für das Partnerprodukt
        /// Partner beginnt mit Sparen
        /// </summary>
        /// <param name="startdatumAnsparphaseEndjahr">Berechnungsdatum+Dauer eeer Anspahrphase 
        ///Erstpartner wo der Partner mit der Einzahlung beginnt</param>
        /// <param name="anzahlZahlungenEndjahr">Anzahl Zahlungen im Endjahr 
        ///=BerDatum+Dauer Erstpartner bis EJ Partner wo der Partner mit der Einzahlung beginnt</param>
        /// <returns></returns>
        public Betrag getSparleistungAktuellesJahrAsBetragPA(
            DateTimeJN startdatumAnsparphaseEndjahr, int anzahlZahlungenEndjahr)
        {
            // The PA contribution reads as 0 for an unmarried customer, and the PA payment term is
            // computed from the PA retirement year, which is the 1900-01-01 sentinel in that case.
            Betrag b = new Betrag(getSparleistungAktuellesJahrPA(),
                getBeitragsDynamikPA(),
                getVersicherungsbeginnPA().getYear(),
                startdatumAnsparphaseEndjahr.getYear(),
                0,
                getBeitragsZahlungsdauerPA(),
                anzahlZahlungenEndjahr);
            // The PA single premium is attached as stored; unlike the PA contribution, it is not
            // zeroed for an unmarried customer.
            b.setEinmalbeitrag(getEinmalBeitragPA());
            return b;
        }


        /// <summary>
        /// Same VI-or-else dispatch, so GESAMT builds the PA amount.
        /// </summary>
        public Betrag getSparleistungAktuellesJahrAsBetrag(
            VIPA vipa, DateTimeJN startdatumAnsparphaseEndjahr, int anzahlZahlungenEndjahr)
        {
            if (vipa == VIPA.VI)
            {
                return getSparleistungAktuellesJahrAsBetrag(startdatumAnsparphaseEndjahr, anzahlZahlungenEndjahr);
            }
            else
            {
                return getSparleistungAktuellesJahrAsBetragPA(startdatumAnsparphaseEndjahr, anzahlZahlungenEndjahr);
            }
        }

        #endregion

        /// <summary>
        /// Works like setSparleistungAktuellesJahr. With a customer, the value is checked, replaced
        /// by the limit when too high, and announced. Without a customer, it is stored as given.
        /// </summary>
        public void setEinmalBeitrag(Decimal value)
        {
            if (getKunde() != null)
            {
                Decimal oldValue = einmalBeitrag;
                if (istValiderEinmalBeitrag(value, VIPA.VI))
                {
                    einmalBeitrag = value;
                }
                else
                {
                    einmalBeitrag = getMaximalFoerderbarerEinmalBeitrag(VIPA.VI);
                }

                doDataChangedEvent(oldValue, einmalBeitrag);
            }
            else
            {
                einmalBeitrag = value;
            }
        }

        public Decimal getEinmalBeitrag()
        {
            return einmalBeitrag;
        }


        /// <summary>
        /// PA single premium setter with the same customer check, limit fallback and event as the
        /// VI version.
        /// </summary>
        public void setEinmalBeitragPA(Decimal value)
        {
            if (getKunde() != null)
            {
                Decimal oldValue = einmalBeitragPA;
                if (istValiderEinmalBeitrag(value, VIPA.PA))
                {
                    einmalBeitragPA = value;
                }
                else
                {
                    einmalBeitragPA = getMaximalFoerderbarerEinmalBeitrag(VIPA.PA);
                }

                doDataChangedEvent(oldValue, einmalBeitragPA);
            }
            else
            {
                einmalBeitragPA = value;
            }
        }

        /// <summary>
        /// Returns the stored PA single premium whatever the marital status.
        /// </summary>
        public Decimal getEinmalBeitragPA()
        {
            return einmalBeitragPA;
        }


        /// <summary>
        /// VI-or-else dispatch; GESAMT reads the PA single premium.
        /// </summary>
        public Decimal getEinmalBeitrag(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getEinmalBeitrag();
            }
            else
            {
                return getEinmalBeitragPA();
            }
        }

        /// <summary>
        /// Goes through the full setters, so validation and the event apply.
        /// </summary>
        public void setEinmalBeitrag(VIPA vipa, Decimal einmalbeitrag)
        {
            if (vipa == VIPA.VI)
            {
                setEinmalBeitrag(einmalbeitrag);
            }
            else
            {
                setEinmalBeitragPA(einmalbeitrag);
            }
        }


        /// <summary>
        /// Raw read that skips the setters. istValiderEinmalBeitrag uses it to detect an actual
        /// change.
        /// </summary>
        public Decimal getmEinmalBeitrag(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return einmalBeitrag;
            }
            else
            {
                return einmalBeitragPA;
            }
        }

        /// <summary>
        /// Raw write with no event or check. GESAMT writes the PA field.
        /// </summary>
        public void setmEinmalBeitrag(VIPA vipa, Decimal einmalbeitrag)
        {
            if (vipa == VIPA.VI)
            {
                einmalBeitrag = einmalbeitrag;
            }
            else
            {
                einmalBeitragPA = einmalbeitrag;
            }
        }


        #region Beitragsdynamik

        /// <summary>
        /// No range check. The raw value is stored even while the variant is SinglePremium, and
        /// getBeitragsDynamik hides it until the variant changes back.
        /// </summary>
        public void setBeitragsDynamik(Decimal value)
        {
            Decimal oldValue = beitragsDynamikVI;
            beitragsDynamikVI = value;
            doDataChangedEvent(oldValue, beitragsDynamikVI);
        }

        /// <summary>
        /// A single premium has no contribution dynamics; the stored value is kept but reads as 0.
        /// </summary>
        public Decimal getBeitragsDynamik()
        {
            if (!getBeitragsvariante().Equals(Beitragsvariante.SinglePremium))
            {
                return beitragsDynamikVI;
            }
            else
            {
                return 0;
            }
        }


        /// <summary>
        /// PA dynamics are stored unchecked and announced; the PA getter hides them for
        /// SinglePremium as well.
        /// </summary>
        public void setBeitragsDynamikPA(Decimal value)
        {
            Decimal oldValue = beitragsDynamikPA;
            beitragsDynamikPA = value;
            doDataChangedEvent(oldValue, beitragsDynamikPA);
        }

        /// <summary>
        /// The single contribution variant is shared by both sides, so SinglePremium zeroes the VI
        /// and the PA dynamics together.
        /// </summary>
        public Decimal getBeitragsDynamikPA()
        {
            if (!getBeitragsvariante().Equals(Beitragsvariante.SinglePremium))
            {
                return beitragsDynamikPA;
            }
            else
            {
                return 0;
            }
        }


        /// <summary>
        /// VI-or-else dispatch; GESAMT reads the PA dynamics.
        /// </summary>
        public Decimal getBeitragsDynamik(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getBeitragsDynamik();
            }
            else
            {
                return getBeitragsDynamikPA();
            }
        }

        public void setBeitragsDynamik(VIPA vipa, Decimal beitragsdynamik)
        {
            if (vipa == VIPA.VI)
            {
                setBeitragsDynamik(beitragsdynamik);
            }
            else
            {
                setBeitragsDynamikPA(beitragsdynamik);
            }
        }

        /// <summary>
        /// Separate stored value with no event, not tied to the VI or PA dynamics or to the
        /// contribution variant.
        /// </summary>
        public void setBeitragsDynamikBeginnJahr(Decimal value)
        {
            beitragsDynamikJahr = value;
        }

        public Decimal getBeitragsDynamikBeginnJahr()
        {
            return beitragsDynamikJahr;
        }

        #endregion

        /// <summary>
        /// Setting the 1900-01-01 sentinel again returns the getter to the retirement date from the
        /// base data.
        /// </summary>
        public void setRentenbeginnJahrDefaultVI(DateTimeJN value)
        {
            DateTimeJN oldValue = rentenbeginnJahrDefaultVI;
            rentenbeginnJahrDefaultVI = value;
            doDataChangedEvent(oldValue, rentenbeginnJahrDefaultVI);
        }

        /// <summary>
        /// Der Default-Wert ist typischerweise der vom Kunden gewuenschte Rentenbeginn.
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getRentenbeginnJahrDefaultVI()
        {
            // 1900-01-01 serves as the "not set" sentinel. In that case the retirement date from
            // the customer's base data is used.
            if (rentenbeginnJahrDefaultVI.compareDate(new DateTimeJN(1900, 1, 1)) == 0)
            {
                // There is no customer check in this getter, so getKunde must not be null when the
                // sentinel is stored.
                return getKunde().getGrunddatenOutputs().
                    getRentenbeginnDatum(VIPA.VI);
            }
            else
            {
                return rentenbeginnJahrDefaultVI;
            }
        }


        /// <summary>
        /// PA default with the same sentinel rule; the change is announced.
        /// </summary>
        public void setRentenbeginnJahrDefaultPA(DateTimeJN value)
        {
            DateTimeJN oldValue = rentenbeginnJahrDefaultPA;
            rentenbeginnJahrDefaultPA = value;
            doDataChangedEvent(oldValue, rentenbeginnJahrDefaultPA);
        }

        /// <summary>
        /// Der Default-Wert ist typischerweise der vom Kunden gewuenschte Rentenbeginn.
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getRentenbeginnJahrDefaultPA()
        {
            if (rentenbeginnJahrDefaultPA.compareDate(new DateTimeJN(1900, 1, 1)) == 0)
            {
                // Like the VI default, this needs a customer when the sentinel is stored.
                return getKunde().getGrunddatenOutputs().
                    getRentenbeginnDatum(VIPA.PA);
            }
            else
            {
                return rentenbeginnJahrDefaultPA;
            }
        }

        /// <summary>
        /// Plain store with no event. Turning the flag on makes both retirement-year getters switch
        /// from the defaults to the stored, clamped user years.
        /// </summary>
        public void setRentenbeginnJahrDurchUserGeaendert(bool value)
        {
            rentenbeginnJahrDurchUserGeaendert = value;
        }


        public bool isRentenbeginnJahrDurchUserGeaendert()
        {
            return rentenbeginnJahrDurchUserGeaendert;
        }

        #region RentenbeginnJahr
        /// <summary>
        /// Das angestrebte Jahr, wo der Rentenbeginn (nicht der Beginn der Rentenzahlung) liegt
        /// </summary>
        /// <param name="value"></param>
        public void setRentenbeginnJahr(DateTimeJN value)
        {
            // This setter does not raise rentenbeginnJahrDurchUserGeaendert. Without that flag the
            // value is stored but getRentenbeginnJahr keeps returning the default.
            DateTimeJN oldValue = rentenbeginnJahr;
            rentenbeginnJahr = value;
            doDataChangedEvent(oldValue, rentenbeginnJahr);
        }

        /// <summary>
        /// Das angestrebte Jahr, wo der Rentenbeginn (nicht der Beginn der Rentenzahlung) liegt
        /// Der Wert ist verbindlich, User entscheidet selbst
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getRentenbeginnJahr()
        {
            if (getKunde() != null)
            {
                // Lower bound for the retirement year, counted from the birth year. Example:
                // calculation year 2024, birth year 1960 gives 2024 - 1960 + 1 = 65, so the
                // earliest start is January 1 of 2025.
                int maxBeginnJahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - getKunde().getInteressent().getGeburtsdatum().
                    getYear() + 1;
                // Adding the computed age to the birth date lands in the calculation year plus
                // one; only the year is kept, and month and day become January 1.
                DateTimeJN maximalerRentenBeginn = new DateTimeJN(getKunde().getInteressent().getGeburtsdatum().addYears(maxBeginnJahr).getYear(), 1, 1);
                // Upper bound: the year before the death year from the base data. Example: death
                // year 2050, birth year 1960 gives 89, so the latest start is January 1 of 2049.
                int maxRenteBeginnAlter = getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear() - getKunde().getInteressent().getGeburtsdatum().
                    getYear() - 1;
                // The same birth-date-plus-age step is used for the upper bound, so only the year
                // of the base-data death date matters.
                DateTimeJN maximalesRentenEndeDatum = new DateTimeJN(getKunde().getInteressent().getGeburtsdatum().addYears(maxRenteBeginnAlter).getYear(), 1, 1);
                // Without a user change the default is returned unchanged; only a user-entered
                // year is clamped to the bounds computed above.
                if (!isRentenbeginnJahrDurchUserGeaendert()) {
                    return getRentenbeginnJahrDefaultVI();
                }
                // compareDate returns -1 for earlier and 1 for later. Clamped results are always
                // normalised to January 1.
                if (rentenbeginnJahr.compareDate(maximalerRentenBeginn) == -1) {
                    return new DateTimeJN(maximalerRentenBeginn.getYear(), 1, 1);
                }
                if (rentenbeginnJahr.compareDate(maximalesRentenEndeDatum) == 1) {
                    return new DateTimeJN(maximalesRentenEndeDatum.getYear(), 1, 1);
                }
                // Within the bounds the stored date comes back unchanged, with its original month
                // and day, while the clamped results above are set to January 1.
                return rentenbeginnJahr;
            }
            // Without a customer the 1900-01-01 sentinel is returned, the same value the fields
            // use for "not set".
            return new DateTimeJN(1900, 1, 1);
        }

        #endregion RentenbeginnJahr


        #region RentenbeginnJahrPA
        /// <summary>
        /// Das angestrebte Jahr, wo der Rentenbeginn (nicht der Beginn der Rentenzahlung) liegt
        /// </summary>
        /// <param name="value"></param>
        public void setRentenbeginnJahrPA(DateTimeJN value)
        {
            // As with VI, storing the PA year does not set the shared user-changed flag.
            DateTimeJN oldValue = rentenbeginnJahrPA;
            rentenbeginnJahrPA = value;
            doDataChangedEvent(oldValue, rentenbeginnJahrPA);
        }

        /// <summary>
        /// Das angestrebte Jahr, wo der Rentenbeginn (nicht der Beginn der Rentenzahlung) liegt
        /// Der Wert ist verbindlich, User entscheidet selbst
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getRentenbeginnJahrPA()
        {
            // A single customer always gets the 1900-01-01 sentinel for the spouse's retirement
            // year.
            if (getKunde() != null) {
                if (getKunde().isVerheiratet()) {
                    // The PA bounds use the spouse's birth date from getEhegatte and the PA death
                    // date from the base data, with the same arithmetic as VI.
                    int maxBeginnJahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - getKunde().getEhegatte().getGeburtsdatum().
                        getYear() + 1;
                    DateTimeJN maximalerRentenBeginn = new DateTimeJN(getKunde().getEhegatte().getGeburtsdatum().addYears(maxBeginnJahr).getYear(), 1, 1);
                    int maxRenteBeginnAlter = getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.PA).getYear() - getKunde().getEhegatte().getGeburtsdatum().
                        getYear() - 1;
                    DateTimeJN maximalesRentenEndeDatum = new DateTimeJN(getKunde().getEhegatte().getGeburtsdatum().addYears(maxRenteBeginnAlter).getYear(), 1, 1);
                    // The PA year also follows the single shared flag
                    // rentenbeginnJahrDurchUserGeaendert; there is no separate PA flag.
                    if (!isRentenbeginnJahrDurchUserGeaendert()) {
                        return getRentenbeginnJahrDefaultPA();
                    }
                    if (rentenbeginnJahrPA.compareDate(maximalerRentenBeginn) == -1) {
                        return new DateTimeJN(maximalerRentenBeginn.getYear(), 1, 1);
                    }
                    if (rentenbeginnJahrPA.compareDate(maximalesRentenEndeDatum) == 1) {
                        return new DateTimeJN(maximalesRentenEndeDatum.getYear(), 1, 1);
                    }
                    // Within the bounds, the stored PA date is returned with its own month and
                    // day.
                    return rentenbeginnJahrPA;
                }
                return new DateTimeJN(1900, 1, 1);
            }
            return new DateTimeJN(1900, 1, 1);
        }
        #endregion RentenbeginnJahrPA

        /// <summary>
        /// VI-or-else dispatch; GESAMT reads the PA retirement year, which is the sentinel for an
        /// unmarried customer.
        /// </summary>
        public DateTimeJN getRentenbeginnJahr(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getRentenbeginnJahr();
            }
            else
            {
                return getRentenbeginnJahrPA();
            }
        }

        #region Produktvariante

        /// <summary>
        /// Die produktvariante kann, muss aber nicht, übergeben werden.
        /// Wenn nicht, verwendet das jeweilige Produkt einen Default-Wert.
        /// Mit den Defaults kann je nach Verw. umgegangen werden.
        /// </summary>
        /// <param name="value"></param>
        public void setProduktVarianteIsDefault(bool value)
        {
            produktVarianteIsDefault = value;
        }

        public bool isProduktVarianteIsDefault()
        {
            return produktVarianteIsDefault;
        }

        /// <summary>
        /// The default marker is cleared before storing, so setting the very value the way already
        /// holds still counts as an explicit choice.
        /// </summary>
        public void setProduktVariante(ProduktVariante? value)
        {
            setProduktVarianteIsDefault(false);
            ProduktVariante? oldValue = produktVariante;
            produktVariante = value;
            doDataChangedEvent(oldValue, produktVariante);
        }

        /// <summary>
        /// Like setProduktVariante but without the change event; the dirty flag is not touched
        /// either, so no recalculation follows on its own.
        /// </summary>
        public void setProduktVarianteOhneDataChange(ProduktVariante? value)
        {
            setProduktVarianteIsDefault(false);
            produktVariante = value;
        }

        /// <summary>
        /// Nullable. Null reaches getAnlageform, which then maps it to Fondsprodukt, and the rate
        /// lookups receive it as it is.
        /// </summary>
        public ProduktVariante? getProduktVariante()
        {
            return produktVariante;
        }
        #endregion

        #region Produktfoerderung

        /// <summary>
        /// Virtual, stored unchecked; subclasses may apply their own rules on write.
        /// </summary>
        public virtual void setFaktorSofortSteuerabschlag(Decimal value)
        {
            faktorSofortSteuerabschlag = value;
        }

        public virtual Decimal getFaktorSofortSteuerabschlag()
        {
            return faktorSofortSteuerabschlag;
        }
        #endregion


        #region Umsetzung

        public virtual void setUmsetzung(bool value)
        {
            // The flag is stored before the customer check, so it is kept even when no customer is
            // set.
            umsetzung = value;
            if (getKunde() != null)
            {
                // Only an AVCommonSzenario has recommendations. Other scenarios only set the flag.
                var szenario = getKunde().getSzenario() as AVCommonSzenario;
                if (szenario != null)
                {
                    EmpfehlungRente empfehlungen = szenario.getEmpfehlungRentenProdukte();
                    // setze z.B. Direktzusage in der Umsetzung "dirty"
                    // wenn die bAV Produkte selektiert/deselektiert werden.
                    if ((rententyp == Rententyp.Pensionsfonds) ||
                        (rententyp == Rententyp.Pensionskasse) ||
                        (rententyp == Rententyp.Unterstuetzungskasse) ||
                        (rententyp == Rententyp.Direktzusage) ||
                        (rententyp == Rententyp.BetrieblicheAltersVorsorge))
                    {
                        // Each of these siblings is marked dirty unless it is null or shares this
                        // way's type; see setVersorgungswegDirty. Example: switching a
                        // Direktzusage marks the company pension, Pensionsfonds, Pensionskasse and
                        // Unterstuetzungskasse siblings dirty, but not the Direktzusage sibling.
                        setVersorgungswegDirty(empfehlungen.getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup(),
                            rententyp);
                        setVersorgungswegDirty(empfehlungen.getVersorgungsWegBAVDirektzusageOhneCleanup(), rententyp);
                        setVersorgungswegDirty(empfehlungen.getVersorgungsWegBAVPensionsfondsOhneCleanup(), rententyp);
                        setVersorgungswegDirty(empfehlungen.getVersorgungsWegBAVPensionskasseOhneCleanup(), rententyp);
                        setVersorgungswegDirty(empfehlungen.getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup(), rententyp);
                    }
                }
            }
        }

        public virtual bool isUmsetzung()
        {
            return umsetzung;
        }

        /// <summary>
        /// Die Berechnung dieses Versorgungsweges und aller bAV Produkte (meist GRV) setzen.
        /// Der Versorgungsweg, der geändert wurde, wird nicht gesetzt.
        /// </summary>
        /// <param name="weg">der Versorgungsweg</param>
        /// <param name="rententypToIgnore">der Rententyp den man ignorieren will</param>
        protected void setVersorgungswegDirty(VersorgungswegRente weg,
            Rententyp rententypToIgnore)
        {
            // The comparison is by type, so every way of the same Rententyp as rententypToIgnore
            // is skipped, not only the way that triggered the call.
            if ((weg != null) && (rententypToIgnore != weg.getRententyp()))
                weg.setDirty(true);
        }
        #endregion


        #region Rententyp

        /// <summary>
        /// No event and no dirty flag. Changing the type after a calculation does not make cleanUp
        /// recalculate unless something else marks the way dirty.
        /// </summary>
        public virtual void setRententyp(Rententyp value)
        {
            rententyp = value;
        }

        public virtual Rententyp getRententyp()
        {
            return rententyp;
        }
        #endregion


        #region Anlageform

        /// <summary>
        /// Passing null turns derivation from the product variant back on.
        /// </summary>
        public virtual void setAnlageform(Anlageform? value)
        {
            anlageform = value;
        }

        public virtual Anlageform? getAnlageform()
        {
            if (!anlageform.HasValue)
            {
                ProduktVariante? anlageform1 =
                   getProduktVariante();
                // With no investment form set, the form is derived from the product variant: only
                // Ertrag maps to a guarantee product, while null or any other variant maps to a
                // fund product.
                if (anlageform1.GetValueOrDefault() == Common_Base_Calc.Types.Enums.ProduktVariante.Ertrag && anlageform1.HasValue)
                {
                    return Anlageform.Garantieprodukt;
                }
                else
                {
                    return Anlageform.Fondsprodukt;
                }
            }
            else
            {
                // The stored nullable has a value in this branch, so a set form is returned
                // unchanged whatever the variant.
                return anlageform;
            }
        }

        #endregion


        #region Ignore

        /// <summary>
        /// Der Versorgungsweg wird "vergessen"/"ignoriert".
        /// Ungueltige Klassen werden auch ignoriert (arbeitnehmersparzulage)
        /// </summary>
        /// <param name="value"></param>
        public virtual void setIgnore(bool value)
        {
            // No dirty flag is set here. After ignore is cleared, cleanUp recalculates only if the
            // way is dirty or has no output.
            ignore = value;
        }


        /// <summary>
        /// Ist der Versorgungsweg invalide.
        /// Ungueltige Klassen werden auch ignoriert (arbeitnehmersparzulage)
        /// </summary>
        /// <returns></returns>
        public virtual bool isIgnore()
        {
            return ignore;
        }

        /// <summary>
        /// Plain store without a dirty flag. The IstAusgewaehlt property uses this setter, not the
        /// variant that triggers recalculation.
        /// </summary>
        public void setIstAusgewaehlt(bool value)
        {
            istAusgewaehlt = value;
        }

        public void setIstAusgewaehltWidthDataChanged(bool value)
        {
            bool oldValue = istAusgewaehlt;

            istAusgewaehlt = value;

            // Only a real change marks the way dirty, which avoids needless recalculation.
            if (oldValue != istAusgewaehlt)
            {
                setDirty(true);
            }
        }

        public bool isAusgewaehlt()
        {
            return istAusgewaehlt;
        }
        #endregion

        #region istSelektiert

        /// <summary>
        /// Marks the way dirty only when the value really changes. isSupported depends on this flag
        /// as well.
        /// </summary>
        public void setSelektiert(bool value)
        {
            bool oldValue = istSelektiert;

            istSelektiert = value;

            if (oldValue != istSelektiert)
            {
                setDirty(true);
            }
        }

        public bool isSelektiert()
        {
            return istSelektiert;
        }

        #endregion

        #region unterstuetzt

        /// <summary>
        /// ist der Versorgungsweg in Bezug auf die Darstellung implementiert.
        /// Ist er false, muss __IN DIESER VERSION__ der Renditevergleich, der Tarifrechner
        /// aber auch die Berechnung der Versorgungswege fuer Essentials 
        /// und in Bezug auf die Grafiken dieser Versorgungsweg ausgeblendet sein.
        /// </summary>
        /// <param name="value"></param>
        public virtual void setSupported(bool value)
        {
            // Virtual. Subclasses may also write the protected field directly.
            supported = value;
        }


        /// <summary>
        /// Siehe: setSupported
        /// </summary>
        /// <returns></returns>
        public virtual bool isSupported()
        {
            // Supported only counts when the way is also selected.
            return supported && isSelektiert();
        }
        #endregion

        #region Rang
        /// <summary>
        /// Der Rang aus der Versorgungsanalyse
        /// </summary>
        /// <param name="value"></param>
        public void setRang(int value)
        {
            rang = value;
        }

        public int getRang()
        {
            return rang;
        }
        #endregion


        #region Eignung
        /// <summary>
        /// Die Geeignetheit des VW
        /// Das obvaRa setzt die Eignung der verschiedenen VW auf rot, gruen.
        /// User kann im Beratungsheft den Wert nachtraeglich inaktiv, rot, gelb, gruen setzen
        /// </summary>
        /// <param name="value"></param>
        public void setEignung(Eignung value)
        {
            eignung = value;
        }

        public Eignung getEignung()
        {
            return eignung;
        }

        #endregion


        #region Monatswerte / Jahreswerte
        /// <summary>
        /// Controls whether the first-year contribution and pension getters convert annual items to
        /// monthly values through the output types. It starts as true.
        /// </summary>
        public void setMonatswerte(bool value)
        {
            monatswerte = value;
        }

        public bool isMonatswerte() {
            return monatswerte;
        }


        #endregion

        /// <summary>
        /// Savings-phase rate by type. The four capital-product types read the return after
        /// administrative costs from the capital-product parameters, the fund pension without
        /// guarantee reads the plain return there, and every other type reads the return from the
        /// pension-product parameters.
        /// </summary>
        public virtual decimal getZinsAnsparphase()
        {
            switch (getRententyp())
            {
                case Rententyp.IndexUndFondsgebundeneLebensversicherung:
                case Rententyp.IndividuelleFondspolice:
                case Rententyp.KapitalLebensversicherung:
                case Rententyp.FondsgebundeneKapitalLebensversicherung:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().
                        getRenditeNachVerwaltungskosten(produktVariante, getRententyp());
                case Rententyp.FondsgebundeneRenteOhneGarantie:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().
                        getRendite(produktVariante, getRententyp());
                // These labels fall through to the default, so they behave like any unlisted type.
                case Rententyp.Direktzusage:
                case Rententyp.BetrieblicheAltersVorsorge:
                case Rententyp.Pensionskasse:
                default:
                    return getKunde().getBerechnungsparameter().getRentenprodukteParameter().
                        getRendite(produktVariante, getRententyp());
            }
        }

        /// <summary>
        /// The same gross annuitisation rate from the pension-product parameters for every way
        /// type; the product variant plays no part.
        /// </summary>
        public virtual decimal getZinsLeistungsphase()
        {
            return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getBruttoVerrentungsZinssatz();
        }


        /// <summary>
        /// Wird beim Tarifierer verwendet
        /// </summary>
        /// <returns></returns>
        public decimal getRentensteigerung()
        {
            if (isIstRentensteigerungEingegeben())
            {
                return rentensteigerung;
            }
            else
            {
                // The configured fallback is the same for VI and PA.
                return getKunde().getBerechnungsparameter().getRentenprodukteParameter().
                    getSteigerungBetrieblichePrivateRenten();
            }
        }

        /// <summary>
        /// Wird beim Tarifierer verwendet
        /// </summary>
        /// <returns></returns>
        public decimal getRentensteigerungPA()
        {
            if (isIstRentensteigerungEingegebenPA())
            {
                return rentensteigerungPA;
            }
            else
            {
                return getKunde().getBerechnungsparameter().getRentenprodukteParameter().
                    getSteigerungBetrieblichePrivateRenten();
            }
        }


        /// <summary>
        /// Stores the increase without setting istRentensteigerungEingegeben, so the getter keeps
        /// returning the configured fallback until the flag is set. setValuesVorgabeWerte sets both
        /// together.
        /// </summary>
        public void setRentensteigerung(decimal value)
        {
            decimal oldValue = rentensteigerung;
            rentensteigerung = value;
            doDataChangedEvent(oldValue, rentensteigerung);
        }

        public void setRentensteigerungPA(decimal value)
        {
            decimal oldValue = rentensteigerungPA;
            rentensteigerungPA = value;
            doDataChangedEvent(oldValue, rentensteigerungPA);
        }


        /// <summary>
        /// VI-or-else dispatch; GESAMT reads the PA increase.
        /// </summary>
        public decimal getRentensteigerung(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getRentensteigerung();
            }
            else
            {
                return getRentensteigerungPA();
            }
        }


        public void setIstRentensteigerungEingegeben(bool value) {
            istRentensteigerungEingegeben = value;
        }

        public bool isIstRentensteigerungEingegeben()
        {
            return istRentensteigerungEingegeben;
        }

        public void setIstRentensteigerungEingegebenPA(bool value)
        {
            istRentensteigerungEingegebenPA = value;
        }

        public bool isIstRentensteigerungEingegebenPA()
        {
            return istRentensteigerungEingegebenPA;
        }


        #region Getter für die Ausgabecontroller
        #region Sparphase
        /// <summary>
        /// die Sparleistung der Sparphase
        /// </summary>
        /// <returns></returns>
        public Decimal getSparleistungAlleJahre()
        {
            // The null check runs berechneVersorgungsweg even when the way is ignored, so the
            // output used below is not null.
            if (versorgungswegeOutput == null)
            {
                berechneVersorgungsweg();
            }

            // When the way was dirty before the call above, cleanUp calculates once more and then
            // clears the flag.
            cleanUp();
            // Sum of the contributions over all savings years in the combined output.
            return versorgungswegeOutput.getVersorgungGesamt().
                getAnsparphasesummen().getSummeSparleistung();
        }


        /// <summary>
        /// Same lazy-then-cleanUp pattern as getSparleistungAlleJahre, returning the summed future
        /// savings recorded for the savings phase of the combined output.
        /// </summary>
        public Decimal getZukuenftigeErsparnisAltEinkGAlleJahre()
        {
            if (versorgungswegeOutput == null)
            {
                berechneVersorgungsweg();
            }

            cleanUp();
            return versorgungswegeOutput.getVersorgungGesamt().
                getAnsparphasesummen().getSummeZukuenftigeErsparnisAltEinkG();
        }

        /// <summary>
        /// Die Sparleistung der Sparphase
        /// </summary>
        /// <returns></returns>
        public Decimal getSparleistungAlleJahreVI()
        {
            if (versorgungswegeOutput == null)
            {
                berechneVersorgungsweg();
            }

            cleanUp();
            return versorgungswegeOutput.getVersorgungVI().
                    getAnsparphasesummen().getSummeSparleistung();
        }

        /// <summary>
        /// Die Sparleistung der Sparphase.
        /// </summary>
        /// <returns></returns>
        public Decimal getSparleistungAlleJahrePA()
        {
            if (versorgungswegeOutput == null)
            {
                berechneVersorgungsweg();
            }

            cleanUp();
            return versorgungswegeOutput.getVersorgungPA().
                    getAnsparphasesummen().getSummeSparleistung();
        }
        #endregion Sparphase

        /// <summary>
        /// Die Sparleistung der Sparphase
        /// </summary>
        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getSparleistungAlleJahre(VIPA vipa)
        {
            // VI-or-else dispatch; GESAMT reads the PA sum here, not the combined one.
            if (vipa == VIPA.VI)
            {
                return getSparleistungAlleJahreVI();
            }
            else
            {
                return getSparleistungAlleJahrePA();
            }
        }

        /// <summary>
        /// Nur die Gesamtrendite einateilbar.
        /// </summary>
        /// <returns></returns>
        public Decimal getNettorendite()
        {
            // cleanUp runs before the null check, so for a way that is not ignored an output is
            // normally present by now. An ignored way that never had an output gives 0.
            cleanUp();
            if (getVersorgungswegeOutput() == null)
            {
                return 0;
            }
            return getVersorgungswegeOutput().getVersorgungGesamt().getRendite();
        }

        /// <summary>
        /// Nur die Gesamtrendite einateilbar.
        /// </summary>
        /// <returns></returns>
        public Decimal getNettorenditeAnsparphase()
        {
            // Same null handling as getNettorendite, reading the savings-phase return of the
            // combined output.
            cleanUp();
            if (getVersorgungswegeOutput() == null)
            {
                return 0;
            }
            return getVersorgungswegeOutput().getVersorgungGesamt().getRenditeAnsparphase();
        }


        #region Beitraege

        public Decimal getBruttobeitrag()
        {
            // This getter has no null check on the output, so it needs a way that has been
            // calculated at least once.
            cleanUp();
            // Index 0 holds the first savings year; an empty list gives 0.
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // Only the first savings year is read. isMonatswerte decides whether its annual or
                // monthly values are used.
                Ansparphase ansparphase = getVersorgungswegeOutput().
                    getVersorgungGesamt().getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getSparleistung();
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// VI counterpart, reading the first VI savings year.
        /// </summary>
        public Decimal getBruttobeitragVI()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungVI().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().
                     getVersorgungVI().getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getSparleistung();
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// PA counterpart, reading the first PA savings year.
        /// </summary>
        public Decimal getBruttobeitragPA()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungPA().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().
                     getVersorgungPA().getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getSparleistung();
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Here GESAMT is handled explicitly and selects the combined output. Any value other than
        /// VI or GESAMT is treated as PA.
        /// </summary>
        public Decimal getBruttobeitrag(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getBruttobeitragVI();
            }
            else if (vipa == VIPA.GESAMT)
            {
                return getBruttobeitrag();
            }
            else
            {
                return getBruttobeitragPA();
            }
        }

        /// <summary>
        /// Net contribution of the first combined savings year, annual or monthly by isMonatswerte.
        /// </summary>
        public Decimal getNettobeitrag()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().getVersorgungGesamt().
                    getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getNettobeitrag();
            }
            else
            {
                return 0;
            }
        }

        public void setNettobeitragVI(Decimal value)
        {
            // The net amount is converted to gross first, so the setter's limit check applies to
            // the gross value.
            setSparleistungAktuellesJahr(getBruttoAusNettobeitrag(value, VIPA.VI));
        }

        /// <summary>
        /// VI net contribution of the first VI savings year.
        /// </summary>
        public Decimal getNettobeitragVI()
        {
            cleanUp();
            if(getVersorgungswegeOutput().getVersorgungVI().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().getVersorgungVI().
                    getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getNettobeitrag();
            }
            else
            {
                return 0;
            }
        }

        public void setNettobeitragPA(Decimal value)
        {
            // The PA net amount is converted to gross first, then checked and stored by the PA
            // setter, which also raises its event.
            setSparleistungAktuellesJahrPA(getBruttoAusNettobeitrag(value, VIPA.PA));
        }

        /// <summary>
        /// PA net contribution of the first PA savings year.
        /// </summary>
        public Decimal getNettobeitragPA()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungPA().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().getVersorgungPA().
                    getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getNettobeitrag();
            }
            else
            {
                return 0;
            }
        }

        public Decimal getNettobeitrag(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getNettobeitragVI();
            }
            else if (vipa == VIPA.GESAMT)
            {
                // This GESAMT branch does not call cleanUp and reads the output as earlier calls
                // left it.
                if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
                {
                    Ansparphase ansparphase = getVersorgungswegeOutput().getVersorgungGesamt().
                        getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                    return ansparphase.getNettobeitrag();
                }
                else
                {
                    return 0;
                }
            }
            else
            {
                return getNettobeitragPA();
            }
        }

        public void setNettobeitrag(VIPA vipa, decimal nettobeitrag)
        {
            // The conversion receives the side as given, and the result goes through the
            // dispatching setter, which writes GESAMT to the PA side.
            Decimal bruttobeitrag = getBruttoAusNettobeitrag(nettobeitrag, vipa);
            setSparleistungAktuellesJahr(vipa, bruttobeitrag);
        }

        /// <summary>
        /// Support rate of the first VI savings item, taken as stored without annual or monthly
        /// conversion.
        /// </summary>
        public Decimal getFoerderQuoteVI()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungVI().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungVI().
                    getAnsparphase().get(0).getFoerderQuote();
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// PA support rate of the first PA savings item, unconverted.
        /// </summary>
        public decimal getFoerderQuotePA()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungPA().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungPA().
                    getAnsparphase().get(0).getFoerderQuote();
            }
            else
            {
                return 0;
            }
        }

        public Decimal getFoerderQuote(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getFoerderQuoteVI();
            }
            else if (vipa == VIPA.GESAMT)
            {
                // As in getNettobeitrag, the GESAMT branch reads the output without calling
                // cleanUp first.
                if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
                {
                    return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0).getFoerderQuote();
                }
                else
                {
                    return 0;
                }
            }
            else
            {
                return getFoerderQuotePA();
            }
        }

        /// <summary>
        /// Support amount of the first VI savings item, unconverted.
        /// </summary>
        public Decimal getFoerderungVI()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungVI().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungVI().
                    getAnsparphase().get(0).getFoerderung();
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Support amount of the first PA savings item.
        /// </summary>
        public decimal getFoerderungPA()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungPA().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungPA().
                    getAnsparphase().get(0).getFoerderung();
            }
            else
            {
                return 0;
            }
        }

        public Decimal getFoerderung(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getFoerderungVI();
            }
            else if (vipa == VIPA.GESAMT)
            {
                // GESAMT reads the combined first savings item without running cleanUp first.
                if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
                {
                    return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0).getFoerderung();
                }
                else
                {
                    return 0;
                }
            }
            else
            {
                return getFoerderungPA();
            }
        }

        /// <summary>
        /// One entry per savings year, pairing each net contribution with its payment year. The
        /// list stays empty when the combined output has no savings years.
        /// </summary>
        public IListJN<BetragDatum> getNettobeitragAlleJahre()
        {
            IListJN<BetragDatum> l = new ListJN<BetragDatum>();

            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // Annual values straight from the list items; isMonatswerte is not applied here.
                for (int i = 0; i < getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size(); i++)
                {
                    l.add(new BetragDatum(
                        getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(i).getNettobeitrag(),
                        getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(i).getEinzahlungsjahr()));
                }
            }
            return l;
        }
        #endregion
        #region Bruttorente
        /// <summary>
        /// Looks up the payout item for the year of the VI retirement date, even though it reads
        /// the combined output.
        /// </summary>
        public Decimal getBruttorente()
        {
            cleanUp();
            if (!isIgnore())
            {
                // The pension is taken from the year of the VI retirement date; monthly values are
                // derived from that annual item when monthly display is on.
                Leistungsphase leistungsphase = ListHelper.getJahresItemLeistungsphase(
                    getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase(),
                    getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear());

                if (isMonatswerte())
                {
                    leistungsphase = leistungsphase.getLeistungsphaseMonatsWerte();
                }

                return leistungsphase.getBruttorente();
            }
            else
            {
                // -1 marks an ignored way, or for PA an unmarried customer, instead of a pension
                // amount.
                return -1;
            }
        }

        public Decimal getBruttorenteVI()
        {
            cleanUp();
            if (!isIgnore())
            {
                // The VI output is searched by the year of the VI retirement date from the base
                // data, not by getRentenbeginnJahr.
                Leistungsphase leistungsphase = ListHelper.getJahresItemLeistungsphase(
                    getVersorgungswegeOutput().getVersorgungVI().getLeistungsphase(),
                    getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear());

                if (isMonatswerte())
                {
                    leistungsphase = leistungsphase.getLeistungsphaseMonatsWerte();
                }

                return leistungsphase.getBruttorente();
            }
            else
            {
                return -1;
            }
        }

        public Decimal getBruttorentePA()
        {
            cleanUp();
            // The PA pension requires both a way that is not ignored and a married customer;
            // otherwise -1 is returned.
            if (!isIgnore() && getKunde().isVerheiratet())
            {
                // The lookup uses the PA retirement date from the customer's base data.
                Leistungsphase leistungsphase = ListHelper.getJahresItemLeistungsphase(
                    getVersorgungswegeOutput().getVersorgungPA().getLeistungsphase(),
                    getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.PA).getYear());

                if (isMonatswerte())
                {
                    leistungsphase = leistungsphase.getLeistungsphaseMonatsWerte();
                }

                return leistungsphase.getBruttorente();
            }
            else
            {
                return -1;
            }
        }

        /// <summary>
        /// Also raises the entered flag. setValuesHBS clears it again when the pension is not to be
        /// adjusted.
        /// </summary>
        public void setBruttorenteEingegeben(Decimal value)
        {
            setIstBruttoRenteEingegeben(true);
            bruttorenteEingegeben = value;
        }

        public Decimal getBruttorenteEingegeben() 
        {
            return bruttorenteEingegeben;
        }

        /// <summary>
        /// PA setter that raises the PA entered flag before storing.
        /// </summary>
        public void setBruttorenteEingegebenPA(Decimal value)
        {
            setIstBruttoRenteEingegebenPA(true);
            bruttorenteEingegebenPA = value;
        }

        public Decimal getBruttorenteEingegebenPA()
        {
            return bruttorenteEingegebenPA;
        }

        /// <summary>
        /// VI-or-else dispatch; GESAMT reads the PA entered pension.
        /// </summary>
        public Decimal getBruttorenteEingegeben(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getBruttorenteEingegeben();
            }
            else
            {
                return getBruttorenteEingegebenPA();
            }
        }

        /// <summary>
        /// Raw store. Storing -1 makes the parameterless getter return the calculated VI pension
        /// again.
        /// </summary>
        public void setBruttorenteEingegebenEdit(Decimal value)
        {
            bruttorenteEingegebenEdit = value;
        }

        public Decimal getBruttorenteEingegebenEdit()
        {
            // -1 is the "not entered" marker and shows the calculated gross pension instead. The
            // VIPA overload below returns the raw field, including -1.
            if (bruttorenteEingegebenEdit == -1)
            {
                return getBruttorenteVI();
            }
            else
            {
                return bruttorenteEingegebenEdit;
            }
        }

        public void setBruttorenteEingegebenEditPA(Decimal value)
        {
            bruttorenteEingegebenEditPA = value;
        }

        /// <summary>
        /// PA edit getter. With -1 stored, it returns getBruttorentePA, which is -1 for an ignored
        /// way or an unmarried customer.
        /// </summary>
        public Decimal getBruttorenteEingegebenEditPA()
        {
            if (bruttorenteEingegebenEditPA == -1)
            {
                return getBruttorentePA();
            }
            else
            {
                return bruttorenteEingegebenEditPA;
            }
        }

        /// <summary>
        /// Raw fields, so -1 passes through here; only the parameterless getters fall back to the
        /// calculated pension.
        /// </summary>
        public decimal getBruttorenteEingegebenEdit(VIPA vipa)
        {
            if(vipa == VIPA.VI)
            {
                return bruttorenteEingegebenEdit;
            }
            else
            {
                return bruttorenteEingegebenEditPA;
            }
        }
        #endregion
        #region Nettorente
        /// <summary>
        /// Unlike getBruttorente there is no ignore branch, so this getter depends on the output of
        /// the last calculation for the year of the VI retirement date.
        /// </summary>
        public Decimal getNettorente()
        {
            cleanUp();
            Leistungsphase leistungsphase = ListHelper.getJahresItemLeistungsphase(
                    getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase(),
                    getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear());

            if (isMonatswerte())
            {
                leistungsphase = leistungsphase.getLeistungsphaseMonatsWerte();
            }
            return leistungsphase.getNettorente();
        }


        /// <summary>
        /// One entry per payout year with its net pension and payout year, taken as annual values.
        /// </summary>
        public IListJN<BetragDatum> getNettorenteAlleJahre()
        {
            IListJN<BetragDatum> l = new ListJN<BetragDatum>();
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                for (int i = 0; i < getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase().size(); i++)
                {
                    l.add(new BetragDatum(
                        getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase().get(i).getNettorente(),
                        getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase().get(i).getAuszahlungsjahr()));
                }
            }
            return l;
        }
        #endregion

        #region hat max Sparleistung
        /// <summary>
        /// Fuer einige VW der maximale von der Sparleistung
        /// </summary>
        /// <returns></returns>
        public virtual decimal getMaximaleSparleistung()
        {
            // Reads the maximum fundable amount of the first VI savings year from the output.
            // getMaximalFoerderbareSparleistung, by contrast, reads the stored contribution.
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungVI().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungVI().
                    getAnsparphase().get(0).getSparleistungMaximalFoerderbar();
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Fuer einige VW der maximale von der Sparleistung
        /// </summary>
        /// <returns></returns>
        public decimal getMaximaleSparleistungPA()
        {
            // PA version, reading the first PA savings year; 0 when that list is empty.
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungPA().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungPA().
                    getAnsparphase().get(0).getSparleistungMaximalFoerderbar();
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// VI-or-else dispatch; GESAMT reads the PA maximum.
        /// </summary>
        public decimal getMaximaleSparleistung(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return getMaximaleSparleistung();
            }
            else
            {
                return getMaximaleSparleistungPA();
            }
        }

        /// <summary>
        /// Types listed here are never limited. Basisrente follows the configuration switch, and
        /// every type not listed is limited.
        /// </summary>
        public bool isHatMaximaleSparleistung()
        {
            switch (getRententyp())
            {
                case Rententyp.GesetzlicheRente:
                case Rententyp.RenteMitZinsgarantie:
                case Rententyp.IndexUndFondsgebundeneLebensversicherung:
                case Rententyp.IndividuelleFondspolice:
                case Rententyp.KapitalLebensversicherung:
                case Rententyp.FondsgebundeneKapitalLebensversicherung:
                case Rententyp.BetrieblicheAltersVorsorge:
                case Rententyp.Pensionskasse:
                case Rententyp.FondsgebundeneRenteOhneGarantie:
                case Rententyp.EndsteuerbegünstigteKapitalLebensversicherung:
                    return false;
                case Rententyp.Basisrente:
                    // The Basisrente answer comes from the stored switch, which the constructor
                    // may have taken from the application settings.
                    return isUseHatMaximaleSparleistungBasisrente();
                default:
                    return true;
            }
        }


        /// <summary>
        /// Plain store. It changes how a Basisrente contribution is validated from the next set
        /// onwards; values already stored are not checked again.
        /// </summary>
        public void setUseHatMaximaleSparleistungBasisrente(bool value)
        {
            useHatMaximaleSparleistungBasisrente = value;
        }

        public bool isUseHatMaximaleSparleistungBasisrente()
        {
            return useHatMaximaleSparleistungBasisrente;
        }
        #endregion
        #region rentengarantiezeit

        public void setRentengarantiezeitVI(int value)
        {
            int oldValue = rentengarantiezeitVI;
            // The value is clamped before it is stored, and the event reports the value actually
            // kept.
            rentengarantiezeitVI = getValidateRentengarantiezeit(VIPA.VI, value);
            doDataChangedEvent(oldValue, rentengarantiezeitVI);
        }

        public int getRentengarantiezeitVI()
        {
            // The getter validates again, so a later change to the retirement age is applied on
            // every read.
            return getValidateRentengarantiezeit(VIPA.VI, rentengarantiezeitVI);
        }


        public void setRentengarantiezeitPA(int value)
        {
            int oldValue = rentengarantiezeitPA;
            // PA value clamped before storing. For an unmarried customer it is stored unchanged.
            rentengarantiezeitPA =
                getValidateRentengarantiezeit(VIPA.PA, value);
            doDataChangedEvent(oldValue, rentengarantiezeitPA);
        }

        public int getRentengarantiezeitPA()
        {
            return getValidateRentengarantiezeit(VIPA.PA, rentengarantiezeitPA);
        }


        /// <summary>
        /// This dispatcher tests PA explicitly, so GESAMT goes to the VI side, unlike the
        /// VI-or-else dispatchers elsewhere in this class.
        /// </summary>
        public int getRentengarantiezeit(VIPA vipa)
        {
            if (vipa == VIPA.PA)
            {
                return getRentengarantiezeitPA();
            }
            else
            {
                return getRentengarantiezeitVI();
            }
        }

        /// <summary>
        /// Same PA-first test as the getter, so GESAMT writes the VI guarantee period.
        /// </summary>
        public void setRentengarantiezeit(VIPA vipa, int value)
        {
            if (vipa == VIPA.PA)
            {
                setRentengarantiezeitPA(value);
            }
            else
            {
                setRentengarantiezeitVI(value);
            }
        }


        protected virtual int getValidateRentengarantiezeit(VIPA vipa, int rentengarantiezeit)
        {
            // Without a customer, or for the PA side of an unmarried customer, the value is passed
            // through unchecked, including negative values.
            if ((getKunde() == null) || ((vipa == VIPA.PA) && (!getKunde().isVerheiratet())))
            {
                // Example: a negative value such as -3 comes back as -3 here, while with a married
                // or VI customer it would become 5 before the upper limit is applied.
                return rentengarantiezeit;
            }
            else
            {
                // Negative values fall back to 5 years.
                if (rentengarantiezeit < 0)
                {
                    rentengarantiezeit = 5;
                }

                // Upper limit is the smaller of 85 minus the retirement age and 23. Example:
                // retirement age 67 gives min(18, 23) = 18; age 60 gives min(25, 23) = 23. With a
                // retirement age above 85 the limit is negative and becomes the result.
                int minValue = System.Math.Min(85 - getKunde().
                    getPerson(vipa).getGrunddaten().getRentenbeginnAlter(),
                    23);

                if (rentengarantiezeit > minValue)
                {
                    rentengarantiezeit = minValue;
                }

                return rentengarantiezeit;
            }
        }
        #endregion
        #endregion


        #region Kapital

        /// <summary>
        /// Das erreichte Kapital zu Rentenbeginn.
        /// Fürs Diagramm.
        /// </summary>
        /// <returns></returns>
        public decimal getAngespartesKapital()
        {
            // Capital at the retirement year from the capital values of the combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().getKapitalwerte().
                getKapitalwertRentenBeginnJahr();
        }


        /// <summary>
        /// Das erreichte Kapital zu Rentenbeginn.
        /// Fürs Diagramm.
        /// </summary>
        /// <returns></returns>
        public decimal getAngespartesKapitalVI()
        {
            // VI capital at the retirement year, used among others by getZinsenVI.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().getKapitalwerte().
                getKapitalwertRentenBeginnJahr();
        }

        /// <summary>
        /// Das erreichte Kapital zu Rentenbeginn.
        /// Fürs Diagramm.
        /// </summary>
        /// <returns></returns>
        public decimal getAngespartesKapitalPA()
        {
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().getKapitalwerte().
                getKapitalwertRentenBeginnJahr();
        }


        /// <summary>
        /// Das erreichte Kapital zu Rentenbeginn.
        /// Fürs Diagramm.
        /// </summary>
        /// <returns></returns>
        public decimal getAngespartesKapital(VIPA vipa)
        {
            // The output is selected by vipa through getVersorgung, so GESAMT, VI and PA all work
            // here.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).getKapitalwerte().
                getKapitalwertRentenBeginnJahr();
        }


        #region Kapitalwerte

        /// <summary>
        /// Der einbezahlte Nettowert in die 
        /// Arbeitnehmer-Sparzulage
        /// und den Vorfahrenfreibetrag.
        /// GESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getNettoBeitraege()
        {
            // Sum of net contributions over the savings phase of the combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeNettobeitrag();
        }


        /// <summary>
        /// Summed net contributions minus the summed future savings recorded for the combined
        /// savings phase.
        /// </summary>
        public decimal getNettoBeitraegeAbzglZukuenftigeErsparnisAltEinkG()
        {
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeNettobeitragAbzglZukuenftigeErsparnisAltEinkG();
        }

        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getNettoBeitraegeVI()
        {
            // VI-only sum of net contributions.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeNettobeitrag();
        }



        /// <summary>
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getNettoBeitraegePA()
        {
            // PA-only sum of net contributions.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getAnsparphasesummen().getSummeNettobeitrag();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getNettoBeitraegeProzent()
        {
            // Net-contribution share of the capital at the retirement year, read for the combined
            // output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().getKapitalwerte().
                getKapitalwertAnteilNettobeitrag();
        }

        
        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getNettoBeitraegeProzentVI()
        {
            // VI share of the capital from net contributions.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().getKapitalwerte().
                getKapitalwertAnteilNettobeitrag();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getNettoBeitraegeProzentPA()
        {
            // PA share of the capital from net contributions.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().getKapitalwerte().
                getKapitalwertAnteilNettobeitrag();
        }

        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getNettoBeitraegeProzent(VIPA vipa)
        {
            // Share selected by vipa through getVersorgung; GESAMT is accepted.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).getKapitalwerte().
                getKapitalwertAnteilNettobeitrag();
        }


        /// <summary>
        /// Die ArbeitnehmerSparzulage + Vorfahrenfreibetrag
        /// GESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSonstigeFoerderung()
        {
            // Share of the capital from other support, combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getKapitalwerte().getKapitalwertAnteilSonstigeFoerderung();
        }


        /// <summary>
        /// Same share selected by vipa, GESAMT included.
        /// </summary>
        public decimal getSonstigeFoerderung(VIPA vipa)
        {
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).
                getKapitalwerte().getKapitalwertAnteilSonstigeFoerderung();
        }


        /// <summary>
        /// Die ArbeitnehmerSparzulage + Vorfahrenfreibetrag
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSonstigeFoerderungVI()
        {
            // VI share of the capital from other support.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getKapitalwerte().getKapitalwertAnteilSonstigeFoerderung();
        }

        /// <summary>
        /// Die ArbeitnehmerSparzulage + Vorfahrenfreibetrag
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSonstigeFoerderungPA()
        {
            // PA share of the capital from other support.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getKapitalwerte().getKapitalwertAnteilSonstigeFoerderung();
        }

        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getArbeitgeberFoerderungProzent()
        {
            // Share of the capital from employer support, combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getKapitalwerte().getKapitalwertAnteilArbeitgeberfoerderung();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getArbeitgeberFoerderungProzentVI()
        {
            // VI share of the capital from employer support.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getKapitalwerte().getKapitalwertAnteilArbeitgeberfoerderung();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getArbeitgeberFoerderungProzentPA()
        {
            // PA share of the capital from employer support.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getKapitalwerte().getKapitalwertAnteilArbeitgeberfoerderung();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getArbeitgeberFoerderungProzent(VIPA vipa)
        {
            // Employer share selected by vipa.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).
                getKapitalwerte().getKapitalwertAnteilArbeitgeberfoerderung();
        }

        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getSozialVersicherungsersparnisProzent()
        {
            // Share of the capital from social-security savings, combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getKapitalwerte().getKapitalwertAnteilSozialversicherungsersparnis();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getSozialVersicherungsersparnisProzent(VIPA vipa)
        {
            // Social-security share selected by vipa.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).
                getKapitalwerte().getKapitalwertAnteilSozialversicherungsersparnis();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getSozialVersicherungsersparnisProzentVI()
        {
            // VI social-security share.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getKapitalwerte().getKapitalwertAnteilSozialversicherungsersparnis();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getSozialVersicherungsersparnisProzentPA()
        {
            // PA social-security share.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getKapitalwerte().getKapitalwertAnteilSozialversicherungsersparnis();
        }

        public decimal getSonstigeFoerderungAktuellesJahr()
        {
            // First-year value of other support, annual or monthly by isMonatswerte; 0 when the
            // combined output has no savings years.
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().getVersorgungGesamt().
                    getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getSonstigeFoerderung();
            }
            else
            {
                return 0;
            }
        }


        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getSummeSonstigeFoerderung(VIPA vipa)
        {
            // Summed other support of the side chosen through getVersorgung.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).
                getAnsparphasesummen().getSummeSonstigeFoerderung();
        }

        /// <summary>
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSonstigeFoerderung()
        {
            // Summed other support of the combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeSonstigeFoerderung();
        }

        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSonstigeFoerderungVI()
        {
            // Summed other support, VI part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeSonstigeFoerderung();
        }

        /// <summary>
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSonstigeFoerderungPA()
        {
            // Summed other support, PA part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getAnsparphasesummen().getSummeSonstigeFoerderung();
        }

        /// <summary>
        /// Arbeitgeberzuschuss
        /// </summary>
        /// <returns></returns>
        public decimal getSummeArbeitgeberFoerderung()
        {
            // Summed employer support of the combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeArbeitgeberfoerderung();
        }


        /// <summary>
        /// Arbeitgeberzuschuss
        /// </summary>
        /// <returns></returns>
        public decimal getSummeArbeitgeberFoerderung(VIPA vipa)
        {
            // Summed employer support selected by vipa.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).
                getAnsparphasesummen().getSummeArbeitgeberfoerderung();
        }

        /// <summary>
        /// Arbeitgeberzuschuss
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeArbeitgeberFoerderungVI()
        {
            // Summed employer support, VI part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeArbeitgeberfoerderung();
        }

        /// <summary>
        /// Arbeitgeberzuschuss
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeArbeitgeberFoerderungPA()
        {
            // Summed employer support, PA part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getAnsparphasesummen().getSummeArbeitgeberfoerderung();
        }

        /// <summary>
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSozialVersicherungsersparnis()
        {
            // Summed social-security savings of the combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeSozialversicherungsersparnis();
        }

        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getSummeSozialVersicherungsersparnis(VIPA vipa)
        {
            // Summed social-security savings selected by vipa.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).
                getAnsparphasesummen().getSummeSozialversicherungsersparnis();
        }

        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSozialVersicherungsersparnisVI()
        {
            // Summed social-security savings, VI part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeSozialversicherungsersparnis();
        }

        /// <summary>
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSozialVersicherungsersparnisPA()
        {
            // Summed social-security savings, PA part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getAnsparphasesummen().getSummeSozialversicherungsersparnis();
        }

        /// <summary>
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSteuerErsparnis()
        {
            // Summed tax savings over the combined savings phase.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeSteuerersparnis();
        }

        public decimal getSteuerErsparnisJahrI(int jahr) {
            cleanUp();
            // The calculation date comes from the application context, which must exist for this
            // call.
            int currentYear = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

            // The calendar year is turned into a list index relative to the calculation year; a
            // year outside the list is not checked here.
            int year = ListHelper.getAktJahrAsIndex(currentYear, jahr);
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphase().get(year).getSteuerersparnis();
        }

        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSteuerErsparnisVI()
        {
            // Summed tax savings, VI part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeSteuerersparnis();
        }

        /// <summary>
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSteuerErsparnisPA()
        {
            // Summed tax savings, PA part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getAnsparphasesummen().getSummeSteuerersparnis();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getSteuerErsparnisProzent()
        {
            // Tax-saving share of the capital at the retirement year, combined output.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getKapitalwerte().getKapitalwertAnteilSteuerersparnis();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getSteuerErsparnisProzent(VIPA vipa)
        {
            // Tax-saving share selected by vipa.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgung(vipa).
                getKapitalwerte().getKapitalwertAnteilSteuerersparnis();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getSteuerErsparnisProzentVI()
        {
            // Tax-saving share, VI part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungVI().
                getKapitalwerte().getKapitalwertAnteilSteuerersparnis();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// </summary>
        /// <returns></returns>
        public decimal getSteuerErsparnisProzentPA()
        {
            // Tax-saving share, PA part.
            cleanUp();
            return getVersorgungswegeOutput().getVersorgungPA().
                getKapitalwerte().getKapitalwertAnteilSteuerersparnis();
        }


        public decimal getSteuerErsparnisErstesJahrAnsparphase()
        {
            cleanUp();
            // Tax saving of the first combined savings item as stored, without annual or monthly
            // conversion.
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0).getSteuerersparnis();
            }
            else
            {
                return 0;
            }
        }



        public decimal getSteuerErsparnisErstesJahrAnsparphaseFaktor()
        {
            cleanUp();
            // Same first item as above, but read through getAnsparphaseWerte, so isMonatswerte
            // decides the representation.
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().getVersorgungGesamt().
                    getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getSteuerersparnis();
            }
            else
            {
                return 0;
            }
        }


        public decimal getSteuerErsparnisErstesJahrAnsparphaseVIFaktor()
        {
            cleanUp();
            // VI first-year tax saving, converted by isMonatswerte.
            if (getVersorgungswegeOutput().getVersorgungVI().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().getVersorgungVI().
                    getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getSteuerersparnis();
            }
            else
            {
                return 0;
            }
        }


        public decimal getSteuerErsparnisErstesJahrAnsparphasePAFaktor()
        {
            cleanUp();
            // PA first-year tax saving, converted by isMonatswerte.
            if (getVersorgungswegeOutput().getVersorgungPA().getAnsparphase().size() > 0)
            {
                Ansparphase ansparphase = getVersorgungswegeOutput().getVersorgungPA().
                    getAnsparphase().get(0).getAnsparphaseWerte(isMonatswerte());
                return ansparphase.getSteuerersparnis();
            }
            else
            {
                return 0;
            }
        }

        public decimal getSteuerErsparnisErstesJahrAnsparphaseVI()
        {
            cleanUp();
            // VI first-year tax saving as stored, unconverted.
            if (getVersorgungswegeOutput().getVersorgungVI().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungVI().
                    getAnsparphase().get(0).getSteuerersparnis();
            }
            else
            {
                return 0;
            }
        }


        public decimal getSteuerErsparnisErstesJahrAnsparphasePA()
        {
            cleanUp();
            // PA first-year tax saving as stored, unconverted.
            if (getVersorgungswegeOutput().getVersorgungPA().getAnsparphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungPA().
                    getAnsparphase().get(0).getSteuerersparnis();
            }
            else
            {
                return 0;
            }
        }


        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getSteuerErsparnisErstesJahrAnsparphaseFaktor(VIPA vipa)
        {
            // VI-or-else dispatch to the converted values; GESAMT reads PA.
            if (vipa == VIPA.VI)
            {
                return getSteuerErsparnisErstesJahrAnsparphaseVIFaktor();
            }
            else
            {
                return getSteuerErsparnisErstesJahrAnsparphasePAFaktor();
            }
        }


        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getSteuerErsparnisErstesJahrAnsparphase(VIPA vipa)
        {
            // VI-or-else dispatch to the unconverted values; GESAMT reads PA.
            if (vipa == VIPA.VI)
            {
                return getSteuerErsparnisErstesJahrAnsparphaseVI();
            }
            else
            {
                return getSteuerErsparnisErstesJahrAnsparphasePA();
            }
        }



        public decimal getRealbeitragNull(BerechnungsBasis basis)
        {
            cleanUp();
            // The calculation basis is passed in rather than read from the configuration. Bases
            // other than the two listed, and an empty combined savings phase, both give 0.
            if (getVersorgungswegeOutput().getVersorgung(VIPA.GESAMT).getAnsparphase().size() > 0)
            {
                switch (basis)
                {
                    case BerechnungsBasis.Pseudo260Artikel10a:
                        // The first-year value is taken as it is, with no lower bound; only the
                        // threshold basis clamps negative values.
                        return getVersorgungswegeOutput().
                            getVersorgung(VIPA.GESAMT).getAnsparphase().
                            get(0).getRealbeitragNull_SteuerersparnisAlterseinkuenftegesetz();
                    case BerechnungsBasis.Artikel10aThreshold:
                        // For the threshold basis, negative savings are reported as 0.
                        return System.Math.Max(getVersorgungswegeOutput().
                            getVersorgung(VIPA.GESAMT).getAnsparphase().get(0).
                            getRealbeitragNull_GesamtErspanis(), 0);
                    default:
                        return 0;
                }
            }
            else
            {
                return 0;
            }
        }

        public decimal getProzentRealbeitrag(BerechnungsBasis basis)
        {
            cleanUp();
            // Same basis switch as getRealbeitragNull, returning the first year's
            // real-contribution share.
            if (getVersorgungswegeOutput().getVersorgung(VIPA.GESAMT).getAnsparphase().size() > 0)
            {
                switch (basis)
                {
                    case BerechnungsBasis.Pseudo260Artikel10a:
                        return getVersorgungswegeOutput().
                            getVersorgung(VIPA.GESAMT).getAnsparphase().
                            get(0).getProzentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz();
                    case BerechnungsBasis.Artikel10aThreshold:
                        // Example: a first-year share of -0.05 under the threshold basis is
                        // reported as 0.
                        return System.Math.Max(getVersorgungswegeOutput().
                            getVersorgung(VIPA.GESAMT).getAnsparphase().get(0).
                            getProzentRealbeitrag_GesamtErspanis(), 0);
                    default:
                        return 0;
                }
            }
            else
            {
                return 0;
            }
        }

        public decimal getProzentErsparnis(BerechnungsBasis basis)
        {
            cleanUp();
            // Same basis switch again, returning the first year's savings share; the threshold
            // basis clamps negative values to 0.
            if (getVersorgungswegeOutput().getVersorgung(VIPA.GESAMT).getAnsparphase().size() > 0)
            {
                switch (basis)
                {
                    case BerechnungsBasis.Pseudo260Artikel10a:
                        return getVersorgungswegeOutput().
                            getVersorgung(VIPA.GESAMT).getAnsparphase().
                            get(0).getProzent_SteuerersparnisAlterseinkuenftegesetz();
                    case BerechnungsBasis.Artikel10aThreshold:
                        return System.Math.Max(getVersorgungswegeOutput().
                            getVersorgung(VIPA.GESAMT).getAnsparphase().get(0).
                            getProzent_GesamtErspanis(), 0);
                    default:
                        return 0;
                }
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Plain store with no event, read back unchanged by the getter below.
        /// </summary>
        public void setSparleistungRealBeitragNullAktuellesJahr(decimal value)
        {
            sparleistungRealBeitragNullAktuellesJahr = value;
        }

        public decimal getSparleistungRealBeitragNullAktuellesJahr()
        {
            return sparleistungRealBeitragNullAktuellesJahr;
        }

        #region SteuersozialAbgabenlast
        public decimal getSteuerBelastungErstesJahrRente()
        {
            cleanUp();
            // Tax burden for the year of the VI retirement date in the combined output, as an
            // annual value.
            if (getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase().size() > 0)
            {
                Leistungsphase leistungsphase = ListHelper.getJahresItemLeistungsphase(
                        getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase(),
                        getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear());

                return leistungsphase.getSteuerbelastung();
            }
            else
            {
                return 0;
            }
        }


        public decimal getSozialVersicherungsBelastungErstesJahrRente()
        {
            cleanUp();
            // Social-security burden for the year of the VI retirement date, annual value from the
            // combined output.
            if (getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase().size() > 0)
            {
                Leistungsphase leistungsphase = ListHelper.getJahresItemLeistungsphase(
                        getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase(),
                        getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear());

                return leistungsphase.getSozialversicherungsbelastung();
            }
            else
            {
                return 0;
            }
        }


        public decimal getSteuerBelastungErstesJahrRente_VI()
        {
            cleanUp();
            // The VI variant reads the first payout item instead of searching for the retirement
            // year.
            if (getVersorgungswegeOutput().getVersorgungVI().getLeistungsphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungVI().getLeistungsphase().get(0).
                    getSteuerbelastung();
            }
            else
            {
                return 0;
            }
        }


        public decimal getSozialVersicherungsBelastungErstesJahrRente_VI()
        {
            cleanUp();
            // First VI payout item again, returning its social-security burden.
            if (getVersorgungswegeOutput().getVersorgungVI().getLeistungsphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungVI().getLeistungsphase().get(0).
                    getSozialversicherungsbelastung();
            }
            else
            {
                return 0;
            }
        }


        public decimal getSteuerSozialabgabenlastErstesJahrRente_VI()
        {
            cleanUp();
            // Combined tax and social-security burden of the first VI payout item.
            if (getVersorgungswegeOutput().getVersorgungVI().getLeistungsphase().size() > 0)
            {
                return getVersorgungswegeOutput().getVersorgungVI().getLeistungsphase().get(0).
                    getSteuerSozialabgabenlast();
            }
            else
            {
                return 0;
            }
        }
        #endregion

        /// <summary>
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getZinsen()
        {
            cleanUp();
            // The interest amount is the capital at retirement times the interest share. Example:
            // 100000 × 0.25 = 25000.
            return getAngespartesKapital() * getVersorgungswegeOutput().getVersorgungGesamt().
                getKapitalwerte().getKapitalwertAnteilZinsen();
        }


        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getZinsenVI()
        {
            cleanUp();
            // VI capital times the VI interest share. getAngespartesKapitalVI runs its own cleanUp
            // as well.
            return getAngespartesKapitalVI() * getVersorgungswegeOutput().getVersorgungVI().
                getKapitalwerte().getKapitalwertAnteilZinsen();
        }


        /// <summary>
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getZinsenPA()
        {
            cleanUp();
            // PA capital times the PA interest share.
            return getAngespartesKapitalPA() * getVersorgungswegeOutput().getVersorgungPA().
                getKapitalwerte().getKapitalwertAnteilZinsen();
        }


        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getZinsen(VIPA vipa)
        {
            cleanUp();
            // Capital and interest share are both taken from the side chosen by vipa. Example:
            // 40000 × 0.3 = 12000.
            return getAngespartesKapital(vipa) * getVersorgungswegeOutput().getVersorgung(vipa).
                getKapitalwerte().getKapitalwertAnteilZinsen();
        }

        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getZinsenProzent()
        {
            cleanUp();
            // Interest share of the combined capital, the factor used by getZinsen.
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getKapitalwerte().getKapitalwertAnteilZinsen();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// 
        /// </summary>
        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getZinsenProzent(VIPA vipa)
        {
            cleanUp();
            // Interest share selected by vipa.
            return getVersorgungswegeOutput().getVersorgung(vipa).
                getKapitalwerte().getKapitalwertAnteilZinsen();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getZinsenProzentVI()
        {
            cleanUp();
            // Interest share, VI part.
            return getVersorgungswegeOutput().getVersorgungVI().
                getKapitalwerte().getKapitalwertAnteilZinsen();
        }


        /// <summary>
        /// Der prozentuale Anteil des Beitrags
        /// wird als Kapital am Rentenbeginn bewertet
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getZinsenProzentPA()
        {
            cleanUp();
            // Interest share, PA part.
            return getVersorgungswegeOutput().getVersorgungPA().
                getKapitalwerte().getKapitalwertAnteilZinsen();
        }


        #region Summierungswerte

        /// <summary>
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getFoerderungGesamt()
        {
            cleanUp();
            // Summed support over the combined savings phase.
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeFoerderung();
        }


        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getFoerderungGesamtVI()
        {
            cleanUp();
            // Summed support, VI part.
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeFoerderung();
        }


        public decimal getSparleistungGesamt()
        {
            cleanUp();
            //Unbedingt darauf hinweisen, dass Summierung kaum sinvoll ist
            //Besonders wenn dynamische Steigerung bis min 1 Mio. !
            //Ist aber per Konvention so festgelegt
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeSparleistung();
        }


        public decimal getSchnittSparleistung()
        {
            cleanUp();
            //Unbedingt darauf hinweisen, dass Summierung kaum sinvoll ist
            //Besonders wenn dynamische Steigerung bis min 1 Mio. !
            //Ist aber per Konvention so festgelegt
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSchnittSparleistung();
        }


        /// <summary>
        /// Aus der Steuerersparnis des Berater (Voreinstellungsdatum) wird die
        /// Steuererspamis zum VersicherungsBeginn zurueckgerechnet.
        /// </summary>
        /// <param name="gesamtErsparnisZuVersicherungsbeginn"></param>
        /// <returns></returns>
        public virtual decimal getSparleistungBeginnJahr(decimal gesamtErsparnisZuVersicherungsbeginn,
            decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
            decimal gesamtErsparnisSchnitt)
        {
            // The base version ignores all four arguments and returns the current VI contribution.
            // Subclasses may derive a start-year value from the savings figures passed in.
            return getSparleistungAktuellesJahr();
        }

        /// <summary>
        /// Aus der Steuerersparnis des Berater (Voreinstellungsdatum) wird die
        /// Steuererspamis zum VersicherungsBeginn PARTNERGEBRAUCH zurueckgerechnet.
        /// </summary>
        /// <param name="gesamtErsparnisZuVersicherungsbeginn"></param>
        /// <returns></returns>
        public virtual decimal getSparleistungBeginnJahrPA(decimal gesamtErsparnisZuVersicherungsbeginn,
            decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
            decimal gesamtErsparnisSchnitt)
        {
            // Returns the current PA contribution, which is 0 for an unmarried customer.
            return getSparleistungAktuellesJahrPA();
        }


        public virtual decimal getSparleistungBeginnJahr(VIPA vipa,
            decimal gesamtErsparnisZuVersicherungsbeginn,
            decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
            decimal gesamtErsparnisSchnitt)
        {
            // Also ignores the savings arguments. Anything other than VI, GESAMT included, reads
            // the PA contribution.
            if (vipa == VIPA.VI)
            {
                return getSparleistungAktuellesJahr();
            }
            else
            {
                return getSparleistungAktuellesJahrPA();
            }
        }


        public decimal getSchnittNettobeitrag()
        {
            cleanUp();
            // Average net contribution over the combined savings phase.
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSchnittNettobeitrag();
        }


        public decimal getSchnittRealbeitragNull()
        {
            cleanUp();
            // Average real contribution over the combined savings phase.
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSchnittRealbeitragNull();
        }

        public decimal getSchnittGesamtfoerderung()
        {
            cleanUp();
            // Average total support over the combined savings phase;
            // getGesamtProzentProduktfoerderung divides it by the average contribution.
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSchnittGesamtfoerderung();
        }


        /// <summary>
        /// Der Prozentsatz auf die Summen auf das Gesamte bezogen.
        /// </summary>
        /// <returns></returns>
        public decimal getGesamtProzentProduktfoerderung()
        {
            cleanUp();
            // Guard against division by zero; an average contribution of 0 or less gives 0.
            if (getSchnittSparleistung() > 0)
            {
                // Example: an average support of 600 over an average contribution of 2400 gives
                // 0.25.
                return getSchnittGesamtfoerderung() / getSchnittSparleistung();
            }
            else
            {
                return 0;
            }
        }


        /// <summary>
        /// Der Prozentsatz an den Sparleistungen.
        /// </summary>
        /// <returns></returns>
        public decimal getProzentProduktfoerderung()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // First-year product-support share as stored in the combined output.
                return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0).
                    getProzentProduktfoerderung();
            }
            else
            {
                return 0;
            }
        }


        /// <summary>
        /// Der Prozentsatz an den Sparleistungen.
        /// </summary>
        /// <returns></returns>
        public decimal getProzentSteuerersparnisAlterseinkuenftegesetz(decimal steuerersparnisAlterseinkuenftegesetz)
        {
            cleanUp();
            if (getSchnittSparleistung() > 0)
            {
                // The tax-saving share is capped so that it and the product subsidy together never
                // exceed 100 % of the contribution. Example: subsidy 0.3 and a tax share of 0.8
                // gives min(0.7, 0.8) = 0.7.
                return System.Math.Min(1 - getProzentProduktfoerderung(),
                    steuerersparnisAlterseinkuenftegesetz / getSchnittSparleistung());
            }
            else
            {
                return 0;
            }
        }


        public decimal getProzentRealbeitrag(decimal steuerersparnisAlterseinkuenftegesetz)
        {
            cleanUp();

            // The real contribution share is what remains after subsidy and tax share, and never
            // below 0. Example: 1 - 0.3 - 0.5 = 0.2.
            decimal realbeitragProzentualAnteil = System.Math.Max(1 - getProzentProduktfoerderung() -
                    this.getProzentSteuerersparnisAlterseinkuenftegesetz(steuerersparnisAlterseinkuenftegesetz), 0);

            // getProzentSteuerersparnisAlterseinkuenftegesetz is capped at 1 minus the subsidy
            // share, so this remainder stays between 0 and 1 for subsidy shares from 0 to 1.
            return realbeitragProzentualAnteil;
        }

        #region ohne ISA
        public decimal getProzentProduktfoerderungAktuellesJahr()
        {
            cleanUp();
            // Both the current contribution and a first savings year are required; otherwise 0 is
            // returned instead of dividing.
            if (getSparleistungAktuellesJahr() > 0 && getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // Example: a first-year total support of 300 and a current contribution of 1200
                // give 0.25.
                return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0).getGesamtfoerderung() /
                    getSparleistungAktuellesJahr();
            }
            else
            {
                return 0;
            }
        }

        public decimal getGesamtfoerderungAktuellesJahr()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // Total support of the first combined savings item, unconverted.
                return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0).getGesamtfoerderung();
            }
            else
            {
                return 0;
            }
        }

        public Decimal getZukuenftigeErsparnisAltEinkGAktuellesJahr() {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0) {
                // Future savings of the first combined savings item, unconverted.
                return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0).getZukuenftigeErsparnisAltEinkG();
            }
            else {
                return 0;
            }
        }

        public Decimal getNettobeitragAbzglZukuenftigeErsparnisAltEinkGAktuellesJahr()
        {
            cleanUp();
            if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // First-year net contribution minus future savings, unconverted.
                return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0).getNettobeitragAbzglZukuenftigeErsparnisAltEinkG();
            }
            else
            {
                return 0;
            }
        }


        public decimal getProzentSteuerersparnisAlterseinkuenftegesetzAktuellesJahr(decimal steuerersparnisAlterseinkuenftegesetz)
        {
            cleanUp();
            if (getSparleistungAktuellesJahr() > 0)
            {
                // Example: a tax saving of 480 over a contribution of 1200 gives 0.4. With a
                // first-year subsidy share of 0.25 the cap is 0.75, so 0.4 is returned.
                decimal prozentsatzSteuerersparnisAlterseinkuenftegesetz =
                    steuerersparnisAlterseinkuenftegesetz / getSparleistungAktuellesJahr();
                return System.Math.Min(1 - getProzentProduktfoerderungAktuellesJahr(),
                    prozentsatzSteuerersparnisAlterseinkuenftegesetz);
            }
            else
            {
                return 0;
            }
        }


        public decimal getProzentRealbeitragAktuellesJahr(decimal steuerersparnisAlterseinkuenftegesetz)
        {
            cleanUp();

            // Continuing that example: 1 - 0.25 - 0.4 = 0.35. When the subsidy share is 0.8 and
            // the tax share is 0.2, the result is 0.
            decimal sparleistungProzentRealbeitrag = System.Math.Max(1 - getProzentProduktfoerderungAktuellesJahr() -
                    this.getProzentSteuerersparnisAlterseinkuenftegesetzAktuellesJahr(steuerersparnisAlterseinkuenftegesetz), 0);

            return sparleistungProzentRealbeitrag;
        }
        #endregion
        #endregion
        #endregion
        #endregion


        public ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput getVersorgungsweg()
        {
            // The null check computes an output even for an ignored way, because cleanUp below
            // skips ignored ways entirely.
            if (versorgungswegeOutput == null)
            {
                berechneVersorgungsweg();
            }

            cleanUp();
            // The stored output is returned, and later reads see whatever the next calculation
            // writes into this field.
            return versorgungswegeOutput;
        }


        /// <summary>
        /// Anbindung Tarifrechner
        /// </summary>
        /// <returns></returns>
        public String getInfo()
        {
            // Empty string in this base class.
            return String.Empty;
        }


        /// <summary>
        /// Anbindung Tarifrechner
        /// </summary>
        /// <returns></returns>
        public String getTariffinder()
        {
            // Empty string in this base class.
            return String.Empty;
        }


        public String getVolatium()
        {
            // Empty string in this base class.
            return String.Empty;
        }


        /// <summary>
        /// Anbindung Renditevergleich
        /// </summary>
        /// <returns></returns>
        public String getProduktanalyse()
        {
            // Empty string in this base class.
            return String.Empty;
        }

        /// <summary>
        /// Anbindung Chart Nettorendite / Auswahl VW
        /// </summary>
        /// <returns></returns>
        public String getName()
        {
            // The chart name is the configured product text from getProdukt.
            return getProdukt();
        }

        /// <summary>
        /// Anbindung Chart Nettorendite / Auswahl VW
        /// </summary>
        /// <returns></returns>
        public String getDefaultName()
        {
            // The chart's default name is the type-based default product name.
            return getProduktDefaultName();
        }

        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public virtual decimal getSozialVersicherungsersparnis(VIPA vipa)
        {
            // The base value is 0; the virtual method lets subclasses with social-security savings
            // supply their own.
            return 0;
        }

        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public virtual decimal getSozialVersicherungsersparnisFaktor(VIPA vipa)
        {
            // Factor form of the social-security saving, 0 in the base class.
            return 0;
        }

        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public virtual decimal getArbeitgeberFoerderung(VIPA vipa)
        {
            // Employer support is 0 in the base class.
            return 0;
        }

        public virtual decimal getArbeitgeberFoerderungFaktor(VIPA vipa)
        {
            // Employer support factor, 0 in the base class.
            return 0;
        }

        public virtual decimal getEntgeltumwandlung(VIPA vipa)
        {
            // Salary conversion amount, 0 in the base class.
            return 0;
        }

        public virtual decimal getEntgeltumwandlungFaktor(VIPA vipa)
        {
            // Salary conversion factor, 0 in the base class.
            return 0;
        }

        /// <summary>
        /// Der Arbeitnehmer Entgeltumwandlungsbeitrag.
        /// 
        /// </summary>
        /// <param name="vipa"></param>
        /// <returns></returns>
        public virtual decimal getAGBeitragSVErsparnis(VIPA vipa)
        {
            // Employer social-security saving, 0 in the base class.
            return 0;
        }

        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public virtual decimal getProzentualerArbeitgeberZuschuss(VIPA vipa)
        {
            // Employer subsidy percentage, 0 in the base class.
            return 0;
        }


        public virtual decimal getBruttoAusNettobeitrag(decimal nettobeitrag, VIPA vipa)
        {
            // The base version treats net and gross as equal. Every net setter in this class
            // passes through this method, so a subclass override changes all of them.
            return nettobeitrag;
        }

        #region beitragsvorgabe

        /// <summary>
        /// Stored and announced without a dirty flag. The getter may still report Sparleistung,
        /// depending on the contribution variant.
        /// </summary>
        public void setBeitragsvorgabe(Beitragsvorgabe? value)
        {
            Beitragsvorgabe? oldValue = beitragsvorgabe;
            beitragsvorgabe = value;
            doDataChangedEvent(oldValue, beitragsvorgabe);
        }

        /// <summary>
        /// Bei einer einmaligen Zahlung wird die Sparleistung vorgegeben.
        /// </summary>
        /// <returns></returns>
        public Beitragsvorgabe? getBeitragsvorgabe()
        {
            // Only the Standard variant honours the stored contribution default; every other
            // variant reads as Sparleistung.
            if (getBeitragsvariante() == Beitragsvariante.Standard)
            {
                return beitragsvorgabe;
            }
            else
            {
                return Common_Base_Calc.Types.Enums.Beitragsvorgabe.Sparleistung;
            }
        }


        /// <summary>
        /// PA contribution default, stored and announced. The PA getter applies the same
        /// Standard-only rule.
        /// </summary>
        public void setBeitragsvorgabePA(Beitragsvorgabe? value)
        {
            Beitragsvorgabe? oldValue = beitragsvorgabePA;
            beitragsvorgabePA = value;
            doDataChangedEvent(oldValue, beitragsvorgabePA);
        }

        /// <summary>
        /// Bei einer einmaligen Zahlung wird die Sparleistung vorgegeben.
        /// </summary>
        /// <returns></returns>
        public Beitragsvorgabe? getBeitragsvorgabePA()
        {
            if (getBeitragsvariante() == Beitragsvariante.Standard)
            {
                return beitragsvorgabePA;
            }
            else
            {
                return Common_Base_Calc.Types.Enums.Beitragsvorgabe.Sparleistung;
            }
        }

        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public Beitragsvorgabe? getBeitragsvorgabe(VIPA vipa)
        {
            // VI-or-else dispatch; GESAMT reads the PA default.
            if (vipa == VIPA.VI)
            {
                return getBeitragsvorgabe();
            }
            else
            {
                return getBeitragsvorgabePA();
            }
        }

        /// <summary>
        /// VI-or-else dispatch; GESAMT writes the PA default.
        /// </summary>
        public void setBeitragsvorgabe(VIPA vipa, Beitragsvorgabe? value)
        {
            if (vipa == VIPA.VI)
            {
                setBeitragsvorgabe(value);
            }
            else
            {
                setBeitragsvorgabePA(value);
            }
        }
        #endregion

        public bool isThesErtragJaNein()
        {
            // Constant false in this base class.
            return false;
        }


        /// <summary>
        /// Plain store. setBruttorenteEingegeben sets this flag to true on every call, so clearing
        /// it has to follow that setter, as setValuesHBS does.
        /// </summary>
        public void setIstBruttoRenteEingegeben(bool value) {
            istBruttoRenteEingegeben = value;
        }

        public bool isIstBruttoRenteEingegeben() {
            return istBruttoRenteEingegeben;
        }


        public void setRenteAnpassen(bool value) {
            renteAnpassen = value;
        }

        public bool isRenteAnpassen() {
            return renteAnpassen;
        }


        public void setKapitalAnpassen(bool value) {
            kapitalAnpassen = value;
        }

        public bool isKapitalAnpassen() {
            return kapitalAnpassen;
        }




        public void setIstBruttoRenteEingegebenPA(bool value) {
            istBruttoRenteEingegebenPA = value;
        }

        public bool isIstBruttoRenteEingegebenPA() {
            return istBruttoRenteEingegebenPA;
        }

        /// <summary>
        /// VI-or-else dispatch; GESAMT reads the PA flag.
        /// </summary>
        public bool isIstBruttoRenteEingegeben(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return isIstBruttoRenteEingegeben();
            }
            else
            {
                return isIstBruttoRenteEingegebenPA();
            }
        }


        /// <summary>
        /// Lets a calculation or a caller store the output. Replacing it does not change the dirty
        /// flag.
        /// </summary>
        public void setVersorgungswegeOutput(VersorgungswegeOutput value)
        {
            versorgungswegeOutput = value;
        }

        /// <summary>
        /// Plain read without cleanUp. The value can be null before the first calculation and after
        /// deserialisation.
        /// </summary>
        public VersorgungswegeOutput getVersorgungswegeOutput()
        {
            return versorgungswegeOutput;
        }


        /// <summary>
        /// Non-null only while PrintOffer is running its calculation.
        /// </summary>
        public object getCustomerParameterVI()
        {
            return customerParameterVI;
        }

        public object getCustomerParameterPA()
        {
            return customerParameterPA;
        }


        public void setRenteAnpassenPA(bool value)
        {
            renteAnpassenPA = value;
        }

        public bool isRenteAnpassenPA()
        {
            return renteAnpassenPA;
        }

        public void setKapitalAnpassenPA(bool value)
        {
            kapitalAnpassenPA = value;
        }

        public bool isKapitalAnpassenPA()
        {
            return kapitalAnpassenPA;
        }

        public bool isRenteAnpassen(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return isRenteAnpassen();
            }
            else
            {
                return isRenteAnpassenPA();
            }
        }

        public bool isKapitalAnpassen(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return isKapitalAnpassen();
            }
            else
            {
                return isKapitalAnpassenPA();
            }
        }

        /// <summary>
        /// Applies one side's target values in a fixed order: the pension flag, the pension edit
        /// value and the entries derived from it, then the capital flag, the capital edit value and
        /// its entries.
        /// </summary>
        public void setValuesVorgabeWerte(Decimal rente, Decimal kapital,
            bool renteAnpassen1, bool kapitalAnpassen1, Decimal rentensteigerung1, VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                setRenteAnpassen(renteAnpassen1);
                // The edit value is stored before the branch, so the getter used below returns it
                // unless it is -1.
                setBruttorenteEingegebenEdit(rente);
                // The branch tests the field just set by setRenteAnpassen, so the order of these
                // two calls matters.
                if (renteAnpassen)
                {
                    setIstBruttoRenteEingegeben(true);
                    // The edit value is treated as a monthly amount and stored as an annual one.
                    // Example: 500 entered gives 6000.
                    setBruttorenteEingegeben(getBruttorenteEingegebenEdit() * 12);
                    setIstRentensteigerungEingegeben(true);
                    // The increase is stored together with its entered flag, so
                    // getRentensteigerung switches from the configured value to this one.
                    setRentensteigerung(rentensteigerung1);
                }
                else
                {
                    // -1 in an edit field means "no user value"; the edit getters then fall back
                    // to the calculated value.
                    setBruttorenteEingegebenEdit(-1);
                    setIstBruttoRenteEingegeben(false);
                    setIstRentensteigerungEingegeben(false);
                }

                // The capital branch mirrors the pension branch but copies the edit value
                // unchanged, with no factor of 12.
                setKapitalAnpassen(kapitalAnpassen1);
                setKapitalwertRentenBeginnjahrBekanntEdit(kapital);
                if (kapitalAnpassen)
                {
                    setIstKapitalwertRentenBeginnjahrEingegeben(true);
                    // Read through the getter: with -1 just stored, it takes the capital from the
                    // VI output instead of the entered value.
                    setKapitalwertRentenBeginnjahrBekannt(getKapitalwertRentenBeginnjahrBekanntEdit());
                }
                else
                {
                    setKapitalwertRentenBeginnjahrBekanntEdit(-1);
                    setIstKapitalwertRentenBeginnjahrEingegeben(false);
                }
            }
            else
            {
                // The PA branch follows the same order with the PA fields and flags.
                setRenteAnpassenPA(renteAnpassen1);
                setBruttorenteEingegebenEditPA(rente);
                if (renteAnpassenPA)
                {
                    setIstBruttoRenteEingegebenPA(true);
                    // The stored annual value is twelve times whatever the PA edit getter returns,
                    // including its fallback to the calculated PA pension.
                    setBruttorenteEingegebenPA(getBruttorenteEingegebenEditPA() * 12);
                    setIstRentensteigerungEingegebenPA(true);
                    setRentensteigerungPA(rentensteigerung1);
                }
                else
                {
                    setBruttorenteEingegebenEditPA(-1);
                    setIstBruttoRenteEingegebenPA(false);
                    setIstRentensteigerungEingegebenPA(false);
                }

                setKapitalAnpassenPA(kapitalAnpassen1);
                setKapitalwertRentenBeginnjahrBekanntEditPA(kapital);
                if (kapitalAnpassenPA)
                {
                    setIstKapitalwertRentenBeginnjahrEingegebenPA(true);
                    // The PA capital getter falls back to the PA output capital when the edit
                    // value is -1.
                    setKapitalwertRentenBeginnjahrBekanntPA(getKapitalwertRentenBeginnjahrBekanntEditPA());
                }
                else
                {
                    setKapitalwertRentenBeginnjahrBekanntEditPA(-1);
                    setIstKapitalwertRentenBeginnjahrEingegebenPA(false);
                }
            }

            // Marked dirty only once, after all fields are written, so a single recalculation
            // covers every change.
            setDirty(true);
        }

        public decimal getRenteohneHBS()
        {
            // Returns 0 until a pension has been entered. After that, it returns the output's
            // gross pension for the year of getRentenbeginnJahr, annual or monthly by
            // isMonatswerte, or -1 for an ignored way.
            if (!isIstBruttoRenteEingegeben())
            {
                return 0;
            }
            else
            {
                return getBruttoRenteJahrI(getRentenbeginnJahr().getYear());
            }
        }

        public void setValuesHBS(decimal renteohneHBS1, bool renteAnpassen1)
        {
            // The flag is set first because the branch below reads the field it writes.
            setRenteAnpassen(renteAnpassen1);
            if (renteAnpassen)
            {
                // Writes the value as an annual figure directly, without the factor of 12 that
                // setValuesVorgabeWerte applies.
                setBruttorenteEingegeben(renteohneHBS1);
            }
            else
            {
                // Storing 0 sets the entered flag again, so it is cleared by the next call.
                setBruttorenteEingegeben(0);
                setIstBruttoRenteEingegeben(false);
            }
            // The event is raised even when nothing changed.
            doDataChangedEvent();
        }
        #region getWirkungsgrad
        public Decimal getWirkungsgrad()
        {
            // Computes on a null output, then cleanUp recalculates once more if the way is dirty.
            if (getVersorgungswegeOutput() == null)
            {
                berechneVersorgungsweg();
            }

            cleanUp();

            // Efficiency value of the combined output.
            return getVersorgungswegeOutput().getVersorgungGesamt().getWirkungsgrad();
        }
        #endregion

        /// <summary>
        /// Ist -1, wenn Versorgungsweg auf ignore gestellt ist.
        /// </summary>
        /// <param name="jahr"></param>
        /// <returns></returns>
        public decimal getBruttoRenteJahrI(int jahr)
        {
            cleanUp();
            if (!isIgnore())
            {
                // Searches the combined payout phase for the given year and converts by
                // isMonatswerte.
                Leistungsphase leistungsphase = ListHelper.getJahresItemLeistungsphase(
                    getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase(), jahr);

                if (isMonatswerte())
                {
                    leistungsphase = leistungsphase.getLeistungsphaseMonatsWerte();
                }

                return leistungsphase.getBruttorente();
            }
            else
            {
                return -1;
            }
        }


        /// <summary>
        /// Ist -1, wenn Versorgungsweg auf ignore gestellt ist.
        /// </summary>
        /// <param name="jahr"></param>
        /// <returns></returns>
        public decimal getNettoRenteJahrI(int jahr)
        {
            cleanUp();
            if (!isIgnore())
            {
                // Same lookup as getBruttoRenteJahrI, returning the net pension instead.
                Leistungsphase leistungsphase = ListHelper.getJahresItemLeistungsphase(
                    getVersorgungswegeOutput().getVersorgungGesamt().getLeistungsphase(), jahr);

                if (isMonatswerte())
                {
                    leistungsphase = leistungsphase.getLeistungsphaseMonatsWerte();
                }

                return leistungsphase.getNettorente();
            }
            else
            {
                return -1;
            }
        }


        #region getKapital

        /// <summary>
        /// Wird beim Tarifierer verwendet
        /// </summary>
        public void setIstKapitalwertRentenBeginnjahrEingegeben(bool value)
        {
            // Plain store. setValuesVorgabeWerte sets and clears this flag together with the known
            // capital.
            istKapitalwertRentenBeginnjahrEingegeben = value;
        }

        public bool isIstKapitalwertRentenBeginnjahrEingegeben()
        {
            return istKapitalwertRentenBeginnjahrEingegeben;
        }


        public void setIstKapitalwertRentenBeginnjahrEingegebenPA(bool value)
        {
            istKapitalwertRentenBeginnjahrEingegebenPA = value;
        }

        public bool isIstKapitalwertRentenBeginnjahrEingegebenPA()
        {
            return istKapitalwertRentenBeginnjahrEingegebenPA;
        }

        /// <summary>
        /// VI-or-else dispatch; GESAMT reads the PA flag.
        /// </summary>
        public bool isIstKapitalwertRentenBeginnjahrEingegeben(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return isIstKapitalwertRentenBeginnjahrEingegeben();
            }
            else
            {
                return isIstKapitalwertRentenBeginnjahrEingegebenPA();
            }
        }

        /// <summary>
        /// Plain store without event or dirty flag.
        /// </summary>
        public void setKapitalwertRentenBeginnjahrBekannt(decimal value)
        {
            kapitalwertRentenBeginnjahrBekannt = value;
        }


        public decimal getKapitalwertRentenBeginnjahrBekannt()
        {
            return kapitalwertRentenBeginnjahrBekannt;
        }


        /// <summary>
        /// PA known capital, plain store.
        /// </summary>
        public void setKapitalwertRentenBeginnjahrBekanntPA(decimal value)
        {
            kapitalwertRentenBeginnjahrBekanntPA = value;
        }


        public decimal getKapitalwertRentenBeginnjahrBekanntPA()
        {
            return kapitalwertRentenBeginnjahrBekanntPA;
        }

        /// <summary>
        /// Wird beim Tarifierer verwendet
        /// </summary>
        /// <returns></returns>
        public decimal getKapitalwertRentenBeginnjahrBekannt(VIPA vipa)
        {
            // VI-or-else dispatch; GESAMT reads the PA capital.
            if (vipa == VIPA.VI)
            {
                return getKapitalwertRentenBeginnjahrBekannt();
            }
            else
            {
                return getKapitalwertRentenBeginnjahrBekanntPA();
            }
        }

        /// <summary>
        /// Raw store. -1 makes the parameterless getter read the capital from the output again.
        /// </summary>
        public void setKapitalwertRentenBeginnjahrBekanntEdit(decimal value)
        {
            kapitalwertRentenBeginnjahrBekanntEdit = value;
        }
        public decimal getKapitalwertRentenBeginnjahrBekanntEdit()
        {
            // With no user value, the capital comes from the VI output. For the end-tax-favoured
            // capital life type, the capital is taken before the final tax deduction.
            // getVersorgungsweg may start a calculation.
            if (!isIgnore() && (kapitalwertRentenBeginnjahrBekanntEdit == -1))
            {
                if (getRententyp() == Rententyp.EndsteuerbegünstigteKapitalLebensversicherung)
                {
                    // getVersorgungsweg may calculate before the capital is read, so this getter
                    // can be expensive.
                    return getVersorgungsweg().getVersorgungVI().getKapitalwerte().
                        getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
                }
                else
                {
                    return getVersorgungsweg().getVersorgungVI().getKapitalwerte().
                        getKapitalwertRentenBeginnJahr();
                }
            }
            else
            {
                return kapitalwertRentenBeginnjahrBekanntEdit;
            }
        }


        /// <summary>
        /// Raw PA store with the same -1 convention.
        /// </summary>
        public void setKapitalwertRentenBeginnjahrBekanntEditPA(decimal value)
        {
            kapitalwertRentenBeginnjahrBekanntEditPA = value;
        }
        public decimal getKapitalwertRentenBeginnjahrBekanntEditPA()
        {
            // An ignored way returns the raw field, which can be -1 here.
            if (!isIgnore() && (kapitalwertRentenBeginnjahrBekanntEditPA == -1))
            {
                if (getRententyp() == Rententyp.EndsteuerbegünstigteKapitalLebensversicherung)
                {
                    return getVersorgungsweg().getVersorgungPA().getKapitalwerte().
                        getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
                }
                else
                {
                    return getVersorgungsweg().getVersorgungPA().getKapitalwerte().
                        getKapitalwertRentenBeginnJahr();
                }
            }
            else
            {
                return kapitalwertRentenBeginnjahrBekanntEditPA;
            }
        }



        /// <summary>
        /// This overload returns the raw field, so -1 can appear here.
        /// </summary>
        public decimal getKapitalwertRentenBeginnjahrBekanntEdit(VIPA vipa)
        {
            if (vipa == VIPA.VI)
            {
                return kapitalwertRentenBeginnjahrBekanntEdit;
            }
            else
            {
                return kapitalwertRentenBeginnjahrBekanntEditPA;
            }
        }
        #endregion getKapital



        /// <param name="beitragDurchUserGeandert"></param>
        /// <param name="beitragsvorgabe1"></param>
        /// <param name="sparleistungAktJahr"></param>
        /// <param name="beitragsDynamik"></param>
        /// <param name="produktVariante1"></param>
        /// <param name="rentenbeginn"></param>
        public void setValues(bool beitragDurchUserGeandert, Beitragsvorgabe? beitragsvorgabe1, Decimal sparleistungAktJahr,
            Decimal beitragsDynamik, ProduktVariante? produktVariante1, DateTimeJN rentenbeginn)
        {
            // Stored without a dirty flag, and its change is not counted in valueHasChanged.
            this.beitragDurchUserGeaendert = beitragDurchUserGeandert;
            bool valueHasChanged = false;
            // The change flag is collected across several fields, so at most one event is raised
            // at the end.
            if (beitragsDynamikVI != beitragsDynamik) {
                valueHasChanged = true;
            }
            // Dynamics and product variant are written directly. The variant is not compared, so
            // changing it alone raises no event.
            this.beitragsDynamikVI = beitragsDynamik;
            this.produktVariante = produktVariante1;
            // A retirement year chosen by the user is never overwritten by these values.
            if (!isRentenbeginnJahrDurchUserGeaendert())
            {
                // The date is compared with the old value before it is overwritten.
                if (rentenbeginnJahr.compareDate(rentenbeginn) != 0) {
                    valueHasChanged = true;
                }
                this.rentenbeginnJahr = rentenbeginn;
            }

            if (!beitragsvorgabe.Equals(beitragsvorgabe1))
            {
                valueHasChanged = true;
            }
            // The Equals test above uses the stored nullable; the new default replaces it only
            // after the comparison.
            this.beitragsvorgabe = beitragsvorgabe1;
            // With a net contribution default, the amount is converted to a gross contribution by
            // getBruttoAusNettobeitrag before it is stored.
            if (beitragsvorgabe.Equals(Common_Base_Calc.Types.Enums.Beitragsvorgabe.Nettobeitrag))
            {
                // setNettobeitragVI converts and then goes through the customer-checked setter,
                // which can raise its own event.
                setNettobeitragVI(sparleistungAktJahr);
            }
            else
            {
                setSparleistungAktuellesJahr(sparleistungAktJahr);
            }

            // At most one aggregate event here; the contribution setter may have raised another
            // already.
            if (valueHasChanged == true)
                doDataChangedEvent();
        }


        public void setValues(bool beitragDurchUserGeandert, Beitragsvorgabe? beitragsvorgabe1, Decimal sparleistungAktJahr,
            Decimal beitragsDynamik, ProduktVariante? produktVariante1, bool mitDataChange)
        {
            // Each differing field marks the way dirty before it is replaced, so several changes
            // still give a single dirty flag.
            if (this.beitragDurchUserGeaendert != beitragDurchUserGeandert)
            {
                this.setDirty(true);
            }
            // Each field that changes marks the way dirty before it is overwritten, so the
            // comparison always uses the old value.
            this.beitragDurchUserGeaendert = beitragDurchUserGeandert;
            if (this.beitragsDynamikVI != beitragsDynamik)
            {
                this.setDirty(true);
            }
            this.beitragsDynamikVI = beitragsDynamik;
            // The comparison of nullables treats null and a value as different, so switching
            // between them marks the way dirty.
            if (this.produktVariante != produktVariante1)
            {
                this.setDirty(true);
            }
            this.produktVariante = produktVariante1;
            if (this.beitragsvorgabe != beitragsvorgabe1)
            {
                this.setDirty(true);
            }
            this.beitragsvorgabe = beitragsvorgabe1;
            if (beitragsvorgabe.Equals(Common_Base_Calc.Types.Enums.Beitragsvorgabe.Nettobeitrag))
            {
                // The Nettobeitrag path ignores mitDataChange and uses the full setter with its
                // event.
                setNettobeitragVI(sparleistungAktJahr);
            }
            else
            {
                if (mitDataChange)
                {
                    // A pending change is announced before the setter, which raises its own event
                    // for the contribution.
                    if (isDirty())
                        doDataChangedEvent();
                    setSparleistungAktuellesJahr(sparleistungAktJahr);
                }
                else
                {
                    // Without the data-change path, the contribution is checked and stored
                    // directly, with no event.
                    if (istValideSparleistung(sparleistungAktJahr, VIPA.VI))
                    {
                        sparleistungAktuellesJahr = sparleistungAktJahr;
                    }
                    else
                    {
                        sparleistungAktuellesJahr = getMaximalFoerderbareSparleistung(VIPA.VI);
                    }
                }
            }
        }

        /// <param name="sparleistungAktJahr"></param>
        /// <param name="beitragsDynamik"></param>
        /// <param name="beitragsvorgabe1"></param>
        /// <param name="produktVariante1"></param>
        /// <param name="beitragDurchUserGeandert"></param>
        /// <param name="vipa">VI / PA</param>
        public void setValues(bool beitragDurchUserGeandert, Beitragsvorgabe? beitragsvorgabe1, Decimal sparleistungAktJahr,
            Decimal beitragsDynamik, ProduktVariante? produktVariante1, VIPA vipa)
        {
            // This overload raises no aggregate event; only the contribution setters report
            // changes.
            beitragDurchUserGeaendert = beitragDurchUserGeandert;
            // The product variant is shared by both sides, so a PA call also overwrites the VI
            // variant.
            produktVariante = produktVariante1;

            if (vipa == VIPA.VI)
            {
                // Dynamics and default are written directly, without events or dirty flags.
                beitragsDynamikVI = beitragsDynamik;
                beitragsvorgabe = beitragsvorgabe1;

                if (beitragsvorgabe.Equals(Common_Base_Calc.Types.Enums.Beitragsvorgabe.Nettobeitrag))
                {
                    setNettobeitragVI(sparleistungAktJahr);
                }
                else
                {
                    setSparleistungAktuellesJahr(sparleistungAktJahr);
                }
            }
            else
            {
                // The PA dynamics and default are written directly, like the VI ones above.
                beitragsDynamikPA = beitragsDynamik;
                beitragsvorgabePA = beitragsvorgabe1;

                // The test uses the PA default just stored, independent of the contribution
                // variant.
                if (beitragsvorgabePA.Equals(Common_Base_Calc.Types.Enums.Beitragsvorgabe.Nettobeitrag))
                {
                    setNettobeitragPA(sparleistungAktJahr);
                }
                else
                {
                    setSparleistungAktuellesJahrPA(sparleistungAktJahr);
                }
            }
        }

        /// <param name="sparleistungAktJahr"></param>
        /// <param name="dynamik"></param>
        /// <param name="mitDataChange">int*erne Berechnung, kein Event ausloesen</param>
        public void setValues(decimal sparleistungAktJahr, decimal dynamik, bool mitDataChange)
        {
            // The dynamics are written directly in both branches, without event or dirty flag.
            this.beitragsDynamikVI = dynamik;
            if (mitDataChange)
            {
                // With mitDataChange the full setter runs, including its customer check and event.
                setSparleistungAktuellesJahr(sparleistungAktJahr);
            }
            else
            {
                // The check writes the raw field and may mark the way dirty, but raises no event.
                if (istValideSparleistung(sparleistungAktJahr, VIPA.VI))
                {
                    sparleistungAktuellesJahr = sparleistungAktJahr;
                }
                else
                {
                    sparleistungAktuellesJahr = getMaximalFoerderbareSparleistung(VIPA.VI);
                }
            }
        }

        /// <param name="sparleistungAktJahr"></param>
        /// <param name="sparleistungAktJahrPA"></param>
        /// <param name="dynamikVI"></param>
        /// <param name="dynamikPA"></param>
        public void setValues(decimal sparleistungAktJahr, decimal sparleistungAktJahrPA,
            decimal dynamikVI, decimal dynamikPA)
        {
            // Both dynamics are written directly without events.
            this.beitragsDynamikVI = dynamikVI;
            this.beitragsDynamikPA = dynamikPA;
            // The VI check writes the raw field and may mark the way dirty, but raises no event.
            if (this.istValideSparleistung(sparleistungAktJahr, VIPA.VI))
            {
                sparleistungAktuellesJahr = sparleistungAktJahr;
            }
            else
            {
                sparleistungAktuellesJahr = getMaximalFoerderbareSparleistung(VIPA.VI);
            }

            // Unlike VI, the PA value goes through the full setter, including its change event.
            setSparleistungAktuellesJahrPA(sparleistungAktJahrPA);
        }

        /// <param name="sparleistungAktJahr"></param>
        /// <param name="produktVariante1"></param>
        /// <param name="mitDataChange">int*erne Berechnung, kein Event ausloesen</param>
        public void setValues(decimal sparleistungAktJahr, 
            ProduktVariante? produktVariante1, bool mitDataChange)
        {
            // The variant is written directly, so produktVarianteIsDefault keeps its value.
            produktVariante = produktVariante1;
            if (mitDataChange)
            {
                setSparleistungAktuellesJahr(sparleistungAktJahr);
            }
            else
            {
                if (istValideSparleistung(sparleistungAktJahr, VIPA.VI))
                {
                    sparleistungAktuellesJahr = sparleistungAktJahr;
                }
                else
                {
                    sparleistungAktuellesJahr = getMaximalFoerderbareSparleistung(VIPA.VI);
                }
            }
        }

        /// <param name="sparleistungAktJahrVI"></param>
        /// <param name="sparleistungAktJahrPA"></param>
        /// <param name="produktVariante1"></param>
        /// <param name="mitDataChange">int*erne Berechnung, kein Event ausloesen</param>
        public void setValues(decimal sparleistungAktJahrVI,
            decimal sparleistungAktJahrPA, ProduktVariante? produktVariante1, bool mitDataChange)
        {
            // The VI value is checked and stored directly in both modes; mitDataChange only
            // affects the PA side.
            produktVariante = produktVariante1;
            if (istValideSparleistung(sparleistungAktJahrVI, VIPA.VI))
            {
                sparleistungAktuellesJahr = sparleistungAktJahrVI;
            }
            else
            {
                sparleistungAktuellesJahr = getMaximalFoerderbareSparleistung(VIPA.VI);
            }

            if (mitDataChange)
            {
                // With mitDataChange the PA value goes through the full setter, including the
                // marriage-independent customer check and the event.
                setSparleistungAktuellesJahrPA(sparleistungAktJahrPA);
            }
            else
            {
                if (istValideSparleistung(sparleistungAktJahrPA, VIPA.PA))
                {
                    sparleistungAktuellesJahrPA = sparleistungAktJahrPA;
                }
                else
                {
                    sparleistungAktuellesJahrPA = getMaximalFoerderbareSparleistung(VIPA.PA);
                }
            }
        }

        /// <summary>
        /// Liefert die Verwaltungskosten
        /// </summary>
        /// <returns></returns>
        public decimal getVerwaltungskostenSatz()
        {
            // Capital-product types take the rate by the scenario's investment strategy; every
            // other type takes it by product variant from the pension-product parameters.
            switch (getRententyp())
            {
                case Rententyp.IndexUndFondsgebundeneLebensversicherung:
                case Rententyp.IndividuelleFondspolice:
                case Rententyp.KapitalLebensversicherung:
                case Rententyp.FondsgebundeneKapitalLebensversicherung:
                case Rententyp.FondsgebundeneRenteOhneGarantie:
                    // These types need getSzenario and getAnlagewuensche to be available on the
                    // customer.
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().
                        getVerwaltungskostenSatz(
                        getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie(),
                        getRententyp());
                case Rententyp.Direktzusage:
                case Rententyp.BetrieblicheAltersVorsorge:
                case Rententyp.Pensionskasse:
                default:
                    return getKunde().getBerechnungsparameter().getRentenprodukteParameter().
                        getVerwaltungskostenSatz(produktVariante, getRententyp());
            }
        }

        /// <summary>
        /// Liefert die AbschlusskostenSatz
        /// </summary>
        /// <returns></returns>
        public decimal getAbschlusskostenSatz()
        {
            // Same split between capital and pension products as the administrative cost rate.
            switch (getRententyp())
            {
                case Rententyp.IndexUndFondsgebundeneLebensversicherung:
                case Rententyp.IndividuelleFondspolice:
                case Rententyp.KapitalLebensversicherung:
                case Rententyp.FondsgebundeneKapitalLebensversicherung:
                case Rententyp.FondsgebundeneRenteOhneGarantie:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().
                        getAbschlusskostenSatz(
                        getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie(),
                        getRententyp());
                case Rententyp.Direktzusage:
                case Rententyp.BetrieblicheAltersVorsorge:
                case Rententyp.Pensionskasse:
                default:
                    return getKunde().getBerechnungsparameter().getRentenprodukteParameter().
                        getAbschlusskostenSatz(produktVariante, getRententyp());
            }
        }

        /// <summary>
        /// Liefert die AnzahlVerteiljahre
        /// </summary>
        /// <returns></returns>
        public int getAnzahlVerteiljahre()
        {
            // Same type split, returning the number of distribution years.
            switch (getRententyp())
            {
                case Rententyp.IndexUndFondsgebundeneLebensversicherung:
                case Rententyp.IndividuelleFondspolice:
                case Rententyp.KapitalLebensversicherung:
                case Rententyp.FondsgebundeneKapitalLebensversicherung:
                case Rententyp.FondsgebundeneRenteOhneGarantie:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().
                        getAnzahlVerteiljahre(
                        getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie(),
                        getRententyp());
                case Rententyp.Direktzusage:
                case Rententyp.BetrieblicheAltersVorsorge:
                case Rententyp.Pensionskasse:
                default:
                    return getKunde().getBerechnungsparameter().getRentenprodukteParameter().
                        getAnzahlVerteiljahre(produktVariante, getRententyp());
            }
        }

        /// <summary>
        /// Liefert die AusgabeaufschlagsSatz
        /// </summary>
        /// <returns></returns>
        public decimal getAusgabeaufschlagSatz()
        {
            // Only capital-product types have a front-end load, looked up by type; every other
            // type gets 0.
            switch (getRententyp())
            {
                case Rententyp.IndexUndFondsgebundeneLebensversicherung:
                case Rententyp.IndividuelleFondspolice:
                case Rententyp.KapitalLebensversicherung:
                case Rententyp.FondsgebundeneKapitalLebensversicherung:
                case Rententyp.FondsgebundeneRenteOhneGarantie:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().
                        getAusgabeaufschlagSatz(getRententyp());
                case Rententyp.Direktzusage:
                case Rententyp.BetrieblicheAltersVorsorge:
                case Rententyp.Pensionskasse:
                default:
                    return 0;
            }
        }

        #region getter setter
        /// <summary>
        /// The change is announced, but the payment-term getters build their time data with annual
        /// payments and do not read this value.
        /// </summary>
        public void setZahlungsweise(Zahlungsweise value)
        {
            Zahlungsweise oldValue = zahlungsweise;
            zahlungsweise = value;
            doDataChangedEvent(oldValue, zahlungsweise);
        }

        public Zahlungsweise getZahlungsweise()
        {
            return zahlungsweise;
        }

        /// <summary>
        /// Changing the variant changes what several getters report, namely dynamics, shortening
        /// and contribution default, without touching their stored fields.
        /// </summary>
        public void setBeitragsvariante(Beitragsvariante value)
        {
            Beitragsvariante oldValue = beitragsvariante;
            beitragsvariante = value;
            doDataChangedEvent(oldValue, beitragsvariante);
        }

        public Beitragsvariante getBeitragsvariante()
        {
            return beitragsvariante;
        }



        /// <summary>
        /// Stored unchecked. getBeitragsZahlungsdauerVI applies the -1 and maximum rules on read.
        /// </summary>
        public void setBeitragsZahlungsdauerVI(int value)
        {
            int oldValue = beitragsZahlungsdauerVI;
            beitragsZahlungsdauerVI = value;
            doDataChangedEvent(oldValue, beitragsZahlungsdauerVI);
        }

        public int getBeitragsZahlungsdauerVI()
        {
            // The longest possible payment term is the number of savings years between the policy
            // start and the retirement year, computed with annual payments.
            IInputZeitdaten inputZDCV = new InputZeitdaten(getVersicherungsbeginnVI(), getRentenbeginnJahr(),
                             ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                             Zahlungsweise.Jahrlich);

            // A new service is created on every call, so each read recomputes the maximum from the
            // current policy start and retirement year.
            ZeitdatenService zeitdatenServiceCV = new ZeitdatenService(inputZDCV);
            IOutputZeitdaten ozdCV = zeitdatenServiceCV.getOutputZeitdaten();
            int maxBeitragsZahlungsdauerVI = ozdCV.getAnzahlJahreAnsparphase();

            // Without shortening, the stored term is ignored and the maximum is always used.
            if (!isBeitragsZahlungsdauerKuerzenVI ())
            {
                return maxBeitragsZahlungsdauerVI;
            }
            else
            {
                // Standard: 0, bzw. ungültig im Falle von Standard) ist nicht erlaubt
                // Also defaulte auf Maximum
                if ((beitragsZahlungsdauerVI == -1) ||
                    (beitragsZahlungsdauerVI > maxBeitragsZahlungsdauerVI))
                {
                    // Example: with 30 savings years, a stored -1 or 35 returns 30, while a stored
                    // 20 continues to the rule below and is normally returned as 20.
                    return maxBeitragsZahlungsdauerVI;
                }
                {
                    // The minimum-deferral rule applies only to Pensionskasse and Pensionsfonds.
                    if ((rententyp == Rententyp.Pensionskasse) || (rententyp == Rententyp.Pensionsfonds))
                    {
                        // The isVALBEREL parameter is read only when it exists, and it is cast to bool;
                        // the minimum deferral parameter is cast to int without a null check.
                        if ((AppContextProvider.getApplicationContext() != null)
                            && (AppContextProvider.getApplicationContext().
                            getGenericParameter("isVALBEREL") != null)
                            && ((bool)AppContextProvider.getApplicationContext().
                            getGenericParameter("isVALBEREL")))
                        {
                            int ceBARMindAufschub = (int)AppContextProvider.getApplicationContext().
                                getGenericParameter("VALBEREL_bAV_MinAufschubdauerBeitragszahlungsdauer");
                            // This getter writes the field: when the maximum is below the minimum
                            // deferral, the stored term is set to the maximum and stays that way.
                            if (maxBeitragsZahlungsdauerVI < ceBARMindAufschub)
                            {
                                // die Beitragszahlungsdauer wird auf das Maximum hoch gesetzt,
                                //wenn der Aufschub zu klein ist.
                                beitragsZahlungsdauerVI = maxBeitragsZahlungsdauerVI;
                            }
                        }
                    }
                }
                // Example of the rule: stored 5, maximum 8 and minimum 10 stores and returns 8.
                // With a maximum of 12 and the same minimum, a stored 9 stays 9.
                return beitragsZahlungsdauerVI;
            }
        }


        /// <summary>
        /// PA term stored unchecked and announced; the PA getter applies the limits.
        /// </summary>
        public void setBeitragsZahlungsdauerPA(int value)
        {
            int oldValue = beitragsZahlungsdauerPA;
            beitragsZahlungsdauerPA = value;
            doDataChangedEvent(oldValue, beitragsZahlungsdauerPA);
        }

        public int getBeitragsZahlungsdauerPA()
        {
            // Uses the PA policy start and the PA retirement year. The latter is the 1900-01-01
            // sentinel for an unmarried customer, and the time data is computed from it as it is.
            IInputZeitdaten inputZDCP = new InputZeitdaten(getVersicherungsbeginnPA(),
                getRentenbeginnJahrPA(), ConfigManager.getInstance().getApplicationSettings().
                getSetzungAnsparjahre(), Zahlungsweise.Jahrlich);

            ZeitdatenService zeitdatenServiceCP = new ZeitdatenService(inputZDCP);
            IOutputZeitdaten ozdCP = zeitdatenServiceCP.getOutputZeitdaten();
            int maxBeitragsZahlungsdauerPA = ozdCP.getAnzahlJahreAnsparphase();
            if (!isBeitragsZahlungsdauerKuerzenPA())
            {
                return maxBeitragsZahlungsdauerPA;
            }
            else
            {
                // Standard: 0, bzw. ungültig im Falle von Standard) ist nicht erlaubt
                // Also defaulte auf Maximum
                if ((beitragsZahlungsdauerPA == -1)
                    || (beitragsZahlungsdauerPA > maxBeitragsZahlungsdauerPA))
                {
                    return maxBeitragsZahlungsdauerPA;
                }
                
                {
                    if ((rententyp == Rententyp.Pensionskasse) || (rententyp == Rententyp.Pensionsfonds))
                    {
                        if ((AppContextProvider.getApplicationContext() != null)
                            && (AppContextProvider.getApplicationContext().
                            getGenericParameter("isVALBEREL") != null)
                            && ((bool)AppContextProvider.getApplicationContext().
                            getGenericParameter("isVALBEREL")))
                        {
                            int ceBARMindAufschub = (int)AppContextProvider.getApplicationContext().
                                getGenericParameter("VALBEREL_bAV_MinAufschubdauerBeitragszahlungsdauer");
                            if (maxBeitragsZahlungsdauerPA < ceBARMindAufschub)
                            {
                                // die Beitragszahlungsdauer wird
                                // auf das Maximum hoch gesetzt,
                                // wenn der Aufschub zu klein ist.
                                beitragsZahlungsdauerPA = maxBeitragsZahlungsdauerPA;
                            }
                        }
                    }
                }
                // Like the VI getter, this read can change the stored PA term in the
                // minimum-deferral case.
                return beitragsZahlungsdauerPA;
            }
        }


        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public int getBeitragsZahlungsdauer(VIPA vipa)
        {
            // VI-or-else dispatch; GESAMT reads the PA term.
            if (vipa == VIPA.VI)
            {
                return getBeitragsZahlungsdauerVI();
            }
            else
            {
                return getBeitragsZahlungsdauerPA();
            }
        }
        /// <param name="vipa">VI / PA</param>
        /// <param name="beitragszahlungsdauer">Opt.: -1 oder Wert aus AblaufRelativ 1..</param>
        public void setBeitragsZahlungsdauer(VIPA vipa, int beitragszahlungsdauer)
        {
            // VI-or-else dispatch; GESAMT writes the PA term.
            if (vipa == VIPA.VI)
            {
                setBeitragsZahlungsdauerVI(beitragszahlungsdauer);
            }
            else
            {
                setBeitragsZahlungsdauerPA(beitragszahlungsdauer);
            }
        }


        /// <summary>
        /// The change is announced. The getter still reports false while the variant is
        /// SinglePremium.
        /// </summary>
        public void setBeitragsZahlungsdauerKuerzenVI(bool value)
        {
            bool oldValue = beitragsZahlungsdauerKuerzenVI;
            beitragsZahlungsdauerKuerzenVI = value;
            doDataChangedEvent(oldValue, beitragsZahlungsdauerKuerzenVI);
        }

        /// <summary>
        /// A single premium never allows a shortened term, whatever flag is stored.
        /// </summary>
        public bool isBeitragsZahlungsdauerKuerzenVI()
        {
            if (getBeitragsvariante().Equals(Beitragsvariante.SinglePremium))
            {
                return false;
            }
            else
            {
                return beitragsZahlungsdauerKuerzenVI;
            }
        }

        /// <summary>
        /// PA shortening flag, announced on every set.
        /// </summary>
        public void setBeitragsZahlungsdauerKuerzenPA(bool value)
        {
            bool oldValue = beitragsZahlungsdauerKuerzenPA;
            beitragsZahlungsdauerKuerzenPA = value;
            doDataChangedEvent(oldValue, beitragsZahlungsdauerKuerzenPA);
        }

        public bool isBeitragsZahlungsdauerKuerzenPA()
        {
            if (getBeitragsvariante().Equals(Beitragsvariante.SinglePremium))
            {
                return false;
            }
            else
            {
                return beitragsZahlungsdauerKuerzenPA;
            }
        }
        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public bool isBeitragsZahlungsdauerKuerzen(VIPA vipa) {
            // VI-or-else dispatch; GESAMT reads the PA flag.
            if (vipa == VIPA.VI)
            {
                return isBeitragsZahlungsdauerKuerzenVI();
            }
            else
            {
                return isBeitragsZahlungsdauerKuerzenPA();
            }
        }
        /// <param name="vipa">VI / PA</param>
        /// <param name="beitragszahlungsdauerkuerzen">Opt.: true oder false</param>
        public void setBeitragsZahlungsdauerKuerzen(VIPA vipa, bool beitragszahlungsdauerkuerzen)
        {
            // VI-or-else dispatch; GESAMT writes the PA flag.
            if (vipa == VIPA.VI)
            {
                setBeitragsZahlungsdauerKuerzenVI(beitragszahlungsdauerkuerzen);
            }
            else
            {
                setBeitragsZahlungsdauerKuerzenPA(beitragszahlungsdauerkuerzen);
            }
        }

        public decimal getRenteBruttoErstesJahr(VIPA? vipa)
        {
            // This getter does not run cleanUp; it reads the last output as it stands, and gives 0
            // when there is none or when vipa is null.
            if (getVersorgungswegeOutput() == null)
            {
                return 0;
            }
            if (getVersorgungswegeOutput().getVersorgung(vipa).getLeistungsphase().size() == 0)
            {
                return 0;
            }
            else
            {
                if (vipa.HasValue)
                {
                    // The first payout item of the chosen side, annual value, no year lookup.
                    return getVersorgungswegeOutput().getVersorgung(vipa).
                        getLeistungsphase().get(0).getBruttorente();
                }
                else
                {
                    return 0;
                }
            }
        }
        #endregion

        /// <summary>
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilSonstigeFoerderung()
        {
            cleanUp();
            // Contribution share of other support, summed over the combined savings phase.
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeSparleistungAnteilSonstigeFoerderung();
        }


        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilSonstigeFoerderungVI()
        {
            cleanUp();
            // Contribution share of other support, VI part.
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeSparleistungAnteilSonstigeFoerderung();
        }

        /// <summary>
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilSonstigeFoerderungPA()
        {
            cleanUp();
            // Contribution share of other support, PA part.
            return getVersorgungswegeOutput().getVersorgungPA().
                getAnsparphasesummen().getSummeSparleistungAnteilSonstigeFoerderung();
        }

        /// <summary>
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilSteuerersparnis()
        {
            cleanUp();
            // Contribution share of tax savings, summed over the combined savings phase.
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeSparleistungAnteilSteuerersparnis();
        }


        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilSteuerersparnisVI()
        {
            cleanUp();
            // Contribution share of tax savings, VI part.
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeSparleistungAnteilSteuerersparnis();
        }

        /// <summary>
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilSteuerersparnisPA()
        {
            cleanUp();
            // Contribution share of tax savings, PA part.
            return getVersorgungswegeOutput().getVersorgungPA().
                getAnsparphasesummen().getSummeSparleistungAnteilSteuerersparnis();
        }

        /// <summary>
        /// DESAMTpartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilNettobeitrag()
        {
            cleanUp();
            // Contribution share of the net contribution, summed over the combined savings phase.
            return getVersorgungswegeOutput().getVersorgungGesamt().
                getAnsparphasesummen().getSummeSparleistungAnteilNettobeitrag();
        }


        /// <summary>
        /// VIPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilNettobeitragVI() {
            cleanUp();
            // Contribution share of the net contribution, VI part.
            return getVersorgungswegeOutput().getVersorgungVI().
                getAnsparphasesummen().getSummeSparleistungAnteilNettobeitrag();
        }

        /// <summary>
        /// PAPartnergebrauch
        /// </summary>
        /// <returns></returns>
        public decimal getSummeSparleistungAnteilNettobeitragPA()
        {
            cleanUp();
            // Contribution share of the net contribution, PA part.
            return getVersorgungswegeOutput().getVersorgungPA().
                getAnsparphasesummen().getSummeSparleistungAnteilNettobeitrag();
        }


        public void setFENTATIAFondsVorhanden(bool value)
        {
            // The change is announced. Reads still report false above age 68.
            bool oldValue = fentatiaFondsVorhanden;
            fentatiaFondsVorhanden = value;
            doDataChangedEvent(oldValue, fentatiaFondsVorhanden);
        }

        /// <summary>
        /// Same store without an event or dirty flag.
        /// </summary>
        public void setFENTATIAFondsVorhandenOhneDataChange(bool value)
        {
            fentatiaFondsVorhanden = value;
        }

        public bool isFENTATIAFondsVorhanden()
        {
            if (getKunde() == null)
            {
                // Without a customer, the stored flag is returned unchanged.
                return fentatiaFondsVorhanden;
            }
            else
            {
                // Above age 68, FENTATIA funds are treated as absent and the default share is 0,
                // whatever is stored.
                if (getKunde().getInteressent().getAlter() > 68)
                {
                    return false;
                }
                else
                {
                    return fentatiaFondsVorhanden;
                }
            }
        }

        public void setAnteilFENTATIAFonds(decimal value)
        {
            decimal oldValue = anteilFENTATIAFonds;
            anteilFENTATIAFonds = value;
            doDataChangedEvent(oldValue, anteilFENTATIAFonds);
        }

        public decimal getAnteilFENTATIAFonds()
        {
            // Example: at age 70 the default is returned, and it is 0 at that age. At age 50 with
            // funds present, the stored share comes back.
            if (!isFENTATIAFondsVorhanden())
            {
                return getAnteilFENTATIAFondsDefault();
            }
            else
            {
                return anteilFENTATIAFonds;
            }
        }

        /// <summary>
        /// Plain store. The getter overrides it with 0 above age 68.
        /// </summary>
        public void setAnteilFENTATIAFondsDefault(decimal value)
        {
            anteilFENTATIAFondsDefault = value;
        }

        public decimal getAnteilFENTATIAFondsDefault()
        {
            // Unlike isFENTATIAFondsVorhanden, this getter has no customer check, so getKunde must
            // not be null.
            if (getKunde().getInteressent().getAlter() > 68)
            {
                return 0;
            }
            else
            {
                return anteilFENTATIAFondsDefault;
            }
        }



        /// <summary>
        /// Bezeichnung der ersten Schicht (meist der GRV).
        /// können z.B. für das Deckblatt in der BAV verwendet werden.
        /// </summary>
        /// <returns></returns>
        public virtual string getSchichtBezeichnung()
        {
            // Constant label in the base class; subclasses may override it.
            return "Schicht 1";
        }


        /// <summary>
        /// True, wenn die Berechnung des VWs
        /// ueber den obvaRa erfolgt (im Gegensatz zu: ueber EVI)
        /// </summary>
        public void setBerechnungViaOBVARA(bool value)
        {
            // Plain store, read by isBerechnungViaOBVARA and its property.
            berechnungViaOBVARA = value;
        }

        /// <summary>
        /// True, wenn die Berechnung des VWs ueber den obvaRa erfolgt.
        /// </summary>
        /// <returns></returns>
        public bool isBerechnungViaOBVARA()
        {
            return berechnungViaOBVARA;
        }


        #region VersicherungsbeginnVI & Ehegatten Versicherungsbeginn

        /// <summary>
        /// The value is announced, but getVersicherungsbeginnVI uses it only while
        /// versicherungsbeginnChangedVI is set.
        /// </summary>
        public void setVersicherungsbeginnVI(DateTimeJN value)
        {
            DateTimeJN oldValue = versicherungsbeginnVI;
            versicherungsbeginnVI = value;
            doDataChangedEvent(oldValue, versicherungsbeginnVI);
        }

        /// <summary>
        /// Da der TR den 01.Tag im Monat impliziert, 
        /// verwaltet Berater diesen hier ebenfalls.
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getVersicherungsbeginnVI()
        {
            // Without a user change, the policy start is derived anew from the calculation date
            // and the configuration on every call.
            if (isVersicherungsbeginnChangedVI())
            {
                return versicherungsbeginnVI;
            }
            else
            {
                // The derived date depends on the calculation date, the configured switch and the
                // configured day threshold, so it can change between calls when any of them
                // changes.
                return DateUtil.getVersicherungsbeginn(
                    AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                    ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                    ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
            }
        }


        public void setVersicherungsbeginnPA(DateTimeJN value)
        {
            // PA policy start, announced. Used only while versicherungsbeginnChangedPA is set.
            DateTimeJN oldValue = versicherungsbeginnPA;
            versicherungsbeginnPA = value;
            doDataChangedEvent(oldValue, versicherungsbeginnPA);
        }

        /// <summary>
        /// Da der TR den 01.Tag im Monat impliziert,
        /// verwaltet Berater diesen hier ebenfalls.
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getVersicherungsbeginnPA()
        {
            if (isVersicherungsbeginnChangedPA())
            {
                return versicherungsbeginnPA;
            }
            else
            {
                // Same derivation as VI; the PA side has no separate configuration.
                return DateUtil.getVersicherungsbeginn(
                    AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                    ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                    ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
            }
        }
        #endregion


        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public DateTimeJN getVersicherungsbeginn(VIPA vipa)
        {
            // VI-or-else dispatch; GESAMT reads the PA policy start.
            if (vipa == VIPA.VI)
            {
                return getVersicherungsbeginnVI();
            }
            else
            {
                return getVersicherungsbeginnPA();
            }
        }

        public void setVersicherungsbeginn(VIPA vipa, DateTimeJN value)
        {
            // VI-or-else dispatch; GESAMT writes the PA policy start.
            if (vipa == VIPA.VI)
            {
                setVersicherungsbeginnVI(value);
            }
            else
            {
                setVersicherungsbeginnPA(value);
            }
        }

        #region datachanged

        public override void Kunde_DataChangedEvent()
        {
            // Ignored ways do not react to customer data changes; they stay clean until they are
            // un-ignored and marked dirty some other way.
            if (!isIgnore())
            {
                // Only the flag is set here; the recalculation waits until the next getter calls
                // cleanUp.
                setDirty(true);
            }
        }

        /// <summary>
        /// Erst nach einer Berechnung ist die Klasse sauber.
        /// </summary>
        protected override void cleanUp()
        {
            // A way set to ignore is never recalculated, so its output stays as it was, or null,
            // and getters that use it directly can fail.
            if (!isIgnore())
            {
                // Recalculation runs when the data is dirty or no output exists yet. The dirty
                // flag is cleared only after berechneVersorgungsweg returns, so an exception
                // during calculation leaves the way dirty for the next call.
                if ((isDirty() == true) || (versorgungswegeOutput == null))
                {
                    // The subclass calculation runs before the flag is cleared.
                    berechneVersorgungsweg();
                    // Cleared only when the calculation returns without an exception.
                    setDirty(false);
                }
            }
        }
        #endregion


        #region ICompareable member
        /// <summary>
        /// Sorted by net return in descending order: a higher return comes first. A null argument
        /// counts as equal. Every comparison may start a recalculation via cleanUp.
        /// </summary>
        public int CompareTo(VersorgungswegRente weg)
        {
            if (weg != null)
            {
                if (getNettorendite() < weg.getNettorendite())
                {
                    return 1;
                }
                else if (getNettorendite() > weg.getNettorendite())
                {
                    return -1;
                }
                else
                {
                    return 0;
                }
            }
            else
            {
                return 0;
            }
        }

        #endregion

        #region custom-methoden
        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getKapitalWert(VIPA vipa)
        {
            // No cleanUp here; this reads the output of the last calculation and needs one to
            // exist.
            return getVersorgungswegeOutput().getVersorgung(vipa).
            getKapitalwerte().getKapitalwertRentenBeginnJahr();
        }

        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public decimal getNettoBeitraege(VIPA vipa)
        {
            // VI-or-else dispatch; GESAMT reads the PA net contributions.
            if (vipa == VIPA.VI)
            {
                return getNettoBeitraegeVI();
            }
            else
            {
                return getNettoBeitraegePA();
            }
        }

        /// <summary>
        /// vipa = GESAMT
        /// </summary>
        /// <param name="vipa"></param>
        /// <returns></returns>
        public decimal getSteuerErsparnisSumme(VIPA vipa)
        {
            // No cleanUp; the summed tax savings of the side as the last calculation left them.
            return getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphasesummen().getSummeSteuerersparnis();
        }

        public decimal getRelevanteErparnis(VIPA vipa, decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            decimal gesamtersparnisZuVersicherungsbeginn)
        {
            decimal realbeitragGesamtBasis = 0;
            // Bases not listed leave the result at 0.
            switch (ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis())
            {
                case BerechnungsBasis.Pseudo260Artikel10a:
                    // For a married customer, a single person's share is half the total. GESAMT,
                    // or an unmarried customer, gets the full amount.
                    if (getKunde().isVerheiratet() && (vipa != VIPA.GESAMT))
                    {
                        //naturgemäss nur relevant, wenn man im Land des 260 ist
                        realbeitragGesamtBasis = (steuerersparnisAlterseinkuenftegesetzSchnitt / 2);
                    }
                    else
                    {
                        realbeitragGesamtBasis = steuerersparnisAlterseinkuenftegesetzSchnitt;
                    }
                    break;
                case BerechnungsBasis.Artikel10aThreshold:
                    // Negative savings count as 0 before being split.
                    decimal gesamtErsparnisThresholdBasis = System.Math.Max(gesamtersparnisZuVersicherungsbeginn, 0);
                    if (getKunde().isVerheiratet() && (vipa != VIPA.GESAMT))
                    {
                        // Example: savings of -300 become 0, so each half is 0 as well.
                        realbeitragGesamtBasis = (gesamtErsparnisThresholdBasis / 2);
                    }
                    else
                    {
                        realbeitragGesamtBasis = gesamtErsparnisThresholdBasis;
                    }
                    break;
            }


            return realbeitragGesamtBasis;
        }


        /// <summary>
        /// siehe AbstractSparPensionsfondsRestschuldprodukt
        /// </summary>
        /// <param name="steuerersparnisAlterseinkuenftegesetzSchnitt"></param>
        /// <param name="gesamtersparnisZuVersicherungsbeginn"></param>
        /// <returns></returns>
        public virtual decimal getRelevanteErparnis_Versorgungsweg_VI(decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            decimal gesamtersparnisZuVersicherungsbeginn)
        {
            if (getKunde().isVerheiratet())
            {
                // For married customers the VI way carries both halves, which adds up to the full
                // amount; the PA variant returns 0 here, so nothing is counted twice.
                return getRelevanteErparnis(VIPA.VI, steuerersparnisAlterseinkuenftegesetzSchnitt,
                    gesamtersparnisZuVersicherungsbeginn) +
                    getRelevanteErparnis(VIPA.PA, steuerersparnisAlterseinkuenftegesetzSchnitt,
                    gesamtersparnisZuVersicherungsbeginn);
            }
            else
            {
                // An unmarried customer gets the full amount through the VI side.
                return getRelevanteErparnis(VIPA.VI, steuerersparnisAlterseinkuenftegesetzSchnitt,
                    gesamtersparnisZuVersicherungsbeginn);
            }
        }

        /// <summary>
        /// siehe AbstractSparPensionsfondsRestschuldprodukt
        /// </summary>
        /// <param name="steuerersparnisAlterseinkuenftegesetzSchnitt"></param>
        /// <param name="gesamtersparnisZuVersicherungsbeginn"></param>
        /// <returns></returns>
        public virtual decimal getRelevanteErparnis_Versorgungsweg_PA(decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            decimal gesamtersparnisZuVersicherungsbeginn)
        {
            // Returns 0 in the base class, because the VI method already adds the PA half.
            return 0;
        }

        /// <summary>
        /// setze zusätzliches Attribut anstelle eines Getters, weil die Versorgungsdaten
        /// an anderer Stelle berechnet werden.
        /// </summary>
        public void PrintOffer(object customerParameterVI1, object customerParameterPA1)
        {
            // The customer parameters live only for the length of this one calculation. They are
            // reset to null afterwards, so later calculations run without them.
            this.customerParameterVI = customerParameterVI1;
            this.customerParameterPA = customerParameterPA1;
            this.berechneVersorgungsweg();
            // An exception from berechneVersorgungsweg skips this reset and leaves the parameters
            // set.
            this.customerParameterVI = null;
            this.customerParameterPA = null;
        }

        /// <summary>
        /// für den Druck
        /// </summary>
        public void setValues(ProduktVariante? produktVariante1, decimal sparleistung, decimal dynamik,
            Beitragsvariante beitragsvariante1, bool beitragsZahlungsdauerKuerzen,
            decimal einmalBeitrag1, bool fentatiaVorhanden)
        {
            // Fields are written directly, without validation or per-field events; a single event
            // follows at the end.
            this.produktVariante = produktVariante1;
            // The contribution is written directly, bypassing the limit check and the
            // customer-dependent setter.
            this.sparleistungAktuellesJahr = sparleistung;
            this.beitragsDynamikVI = dynamik;
            this.beitragsvariante = beitragsvariante1;
            this.beitragsZahlungsdauerKuerzenVI = beitragsZahlungsdauerKuerzen;
            this.einmalBeitrag = einmalBeitrag1;
            // The flag is stored as given. The getter can still report false above age 68.
            this.fentatiaFondsVorhanden = fentatiaVorhanden;
            // A single event follows all the fields.
            doDataChangedEvent();
        }


        /// <summary>
        /// Same as the print overload above, but it leaves the FENTATIA flag unchanged.
        /// </summary>
        public void setValues(ProduktVariante? produktVariante1, decimal sparleistung, decimal dynamik,
            Beitragsvariante beitragsvariante1, bool beitragsZahlungsdauerKuerzen,
            decimal einmalBeitrag1)
        {
            this.produktVariante = produktVariante1;
            this.sparleistungAktuellesJahr = sparleistung;
            this.beitragsDynamikVI = dynamik;
            this.beitragsvariante = beitragsvariante1;
            this.beitragsZahlungsdauerKuerzenVI = beitragsZahlungsdauerKuerzen;
            this.einmalBeitrag = einmalBeitrag1;
            doDataChangedEvent();
        }

        public void setBeitragsBefreiungBU_VI(bool value)
        {
            // Announced on every set, with no dirty flag of its own.
            bool oldValue = beitragsBefreiungBU_VI;
            beitragsBefreiungBU_VI = value;
            doDataChangedEvent(oldValue, beitragsBefreiungBU_VI);
        }

        public bool isBeitragsBefreiungBU_VI()
        {
            return beitragsBefreiungBU_VI;
        }

        public void setBeitragsBefreiungBU_PA(bool value)
        {
            // PA counterpart, announced the same way.
            bool oldValue = beitragsBefreiungBU_PA;
            beitragsBefreiungBU_PA = value;
            doDataChangedEvent(oldValue, beitragsBefreiungBU_PA);
        }

        public bool isBeitragsBefreiungBU_PA()
        {
            return beitragsBefreiungBU_PA;
        }

        /// <param name="vipa">VI / PA</param>
        /// <returns></returns>
        public bool isBeitragsBefreiungBU(VIPA vipa)
        {
            // VI-or-else dispatch; GESAMT reads the PA flag.
            if (vipa == VIPA.VI)
            {
                return isBeitragsBefreiungBU_VI();
            }
            else
            {
                return isBeitragsBefreiungBU_PA();
            }
        }
        /// <param name="vipa">VI / PA</param>
        /// <param name="value"></param>
        public void setBeitragsBefreiungBU(VIPA vipa, bool value)
        {
            // VI-or-else dispatch; GESAMT writes the PA flag.
            if (vipa == VIPA.VI)
            {
                setBeitragsBefreiungBU_VI(value);
            }
            else
            {
                setBeitragsBefreiungBU_PA(value);
            }
        }

        /// <summary>
        /// Setting the flag alone switches the getter to the stored date, which starts as a new
        /// DateTimeJN until setVersicherungsbeginnVI writes one.
        /// </summary>
        public void setVersicherungsbeginnChangedVI(bool value)
        {
            versicherungsbeginnChangedVI = value;
        }

        public bool isVersicherungsbeginnChangedVI()
        {
            return versicherungsbeginnChangedVI;
        }

        /// <summary>
        /// PA flag with the same effect on getVersicherungsbeginnPA.
        /// </summary>
        public void setVersicherungsbeginnChangedPA(bool value)
        {
            versicherungsbeginnChangedPA = value;
        }

        public bool isVersicherungsbeginnChangedPA()
        {
            return versicherungsbeginnChangedPA;
        }

        public void setVersicherungsbeginnChanged(VIPA vipa, bool value)
        {
            // VI-or-else dispatch; GESAMT writes the PA flag.
            if (vipa == VIPA.VI)
            {
                setVersicherungsbeginnChangedVI(value);
            }
            else
            {
                setVersicherungsbeginnChangedPA(value);
            }
        }


        public bool isVersicherungsbeginnChanged(VIPA vipa)
        {
            // VI-or-else dispatch; GESAMT reads the PA flag.
            if (vipa == VIPA.VI)
            {
                return isVersicherungsbeginnChangedVI();
            }
            else
            {
                return isVersicherungsbeginnChangedPA();
            }
        }

        /// <summary>
        /// Replacing an applicant does not pass the customer to it; setKunde does that.
        /// </summary>
        public void setAntragstellerVI(Antragsteller value)
        {
            antragstellerVI = value;
        }

        public Antragsteller getAntragstellerVI()
        {
            return antragstellerVI;
        }

        /// <summary>
        /// Same as for VI: the new applicant does not get the customer until setKunde runs.
        /// </summary>
        public void setAntragstellerPA(Antragsteller value)
        {
            antragstellerPA = value;
        }

        public Antragsteller getAntragstellerPA()
        {
            return antragstellerPA;
        }

        public String getFendeDor()
        {
            return fendeDor;
        }

        public void setFendeDor(String code)
        {
            // The old code is kept so the event can report both values.
            String old = fendeDor;
            fendeDor = code;
            doDataChangedEvent(old, code);
        }

        public MapJN<String, int> getValberelCustomFondSelection()
        {
            return valberelCustomFondSelection;
        }

        /// <summary>
        /// Replaces the reference without an event or dirty flag.
        /// </summary>
        public void setValberelCustomFondSelection(MapJN<String, int> fonds)
        {
            valberelCustomFondSelection = fonds;
        }

        public void setVeryDirtyHackVALBEREL(bool isVeryDirty)
        {
            // The old value is taken before the write so the event can report it.
            bool temp = veryDirtyHackVALBEREL;
            veryDirtyHackVALBEREL = isVeryDirty;
            if (isVeryDirty)
            {
                doDataChangedEvent(temp, isVeryDirty);
            }
        }

        public bool getVeryDirtyHackVALBEREL()
        {
            return veryDirtyHackVALBEREL;
        }

        public Object Clone()
        {
            // Shallow copy: reference fields such as the applicants, the fund map and the output
            // are shared with the original.
            return ObjectUtilsJN.shallowCopy(this);
        }



        /// <summary>
        /// These properties wrap the accessor methods one to one, so each check, fallback and event
        /// of the accessor applies to them as well.
        /// </summary>
        public String FendeDor
        {
            get { return getFendeDor(); }
            set { setFendeDor(value); }
        }

        public MapJN<String, int> ValberelCustomFondSelection
        {
            get { return getValberelCustomFondSelection(); }
            set { setValberelCustomFondSelection(value); }
        }


        public bool BeitragDurchUserGeaendert
        {
            get { return isBeitragDurchUserGeaendert(); }
            set { setBeitragDurchUserGeaendert(value); }
        }


        /// <summary>
        /// Virtual, like the accessors behind it; reading PA below gives 0 for an unmarried
        /// customer.
        /// </summary>
        public virtual decimal SparleistungAktuellesJahr
        {
            get { return getSparleistungAktuellesJahr();}
            set { setSparleistungAktuellesJahr(value); }
        }

        public virtual decimal SparleistungAktuellesJahrPA
        {
            get { return getSparleistungAktuellesJahrPA(); }
            set {setSparleistungAktuellesJahrPA(value);	}
        }

        public decimal EinmalBeitrag
        {
            get { return getEinmalBeitrag(); }
            set { setEinmalBeitrag(value); }
        }

        public decimal EinmalBeitragPA
        {
            get { return getEinmalBeitragPA(); }
            set { setEinmalBeitragPA(value); }
        }

        /// <summary>
        /// Reading returns 0 for SinglePremium, whatever was assigned.
        /// </summary>
        public decimal BeitragsDynamik
        {
            get { return getBeitragsDynamik();  }
            set {setBeitragsDynamik(value); }
        }

        public decimal BeitragsDynamikPA
        {
            get { return getBeitragsDynamikPA();} 
            set { setBeitragsDynamikPA(value); }
        }

        public bool RentenbeginnJahrDurchUserGeaendert
        {
            get { return isRentenbeginnJahrDurchUserGeaendert(); }
            set { setRentenbeginnJahrDurchUserGeaendert(value);}
        }
        /// <summary>
        /// Reading returns the clamped year or the default, not necessarily the value assigned.
        /// </summary>
        public DateTimeJN RentenbeginnJahr
        {
            get { return getRentenbeginnJahr(); }
            set { setRentenbeginnJahr(value); }
        }

        /// <summary>
        /// Reads the 1900-01-01 sentinel for an unmarried customer or when no customer is set.
        /// </summary>
        public DateTimeJN RentenbeginnJahrPA
        {
            get { return getRentenbeginnJahrPA(); }
            set { setRentenbeginnJahrPA(value); }
        }

        public bool ProduktVarianteIsDefault
        {
            get { return isProduktVarianteIsDefault(); }
            set { setProduktVarianteIsDefault(value); }
        }
        /// <summary>
        /// Assigning through the property clears the default marker and raises an event.
        /// </summary>
        public ProduktVariante? ProduktVariante
        {
            get { return getProduktVariante(); }
            set { setProduktVariante(value); }
        }

        public virtual decimal FaktorSofortSteuerabschlag
        {
            get { return getFaktorSofortSteuerabschlag(); }
            set { setFaktorSofortSteuerabschlag(value); }
        }

        /// <summary>
        /// Assigning can mark the company pension siblings dirty.
        /// </summary>
        public virtual bool Umsetzung
        {
            get { return isUmsetzung(); }
            set { setUmsetzung(value); }
        }

        public virtual Rententyp Rententyp
        {
            get { return getRententyp(); }
            set { setRententyp(value); }
        }

        /// <summary>
        /// Reading derives the form from the product variant when none is stored.
        /// </summary>
        public virtual Anlageform? AnlageformProperty
        {
            get { return getAnlageform(); }
            set { setAnlageform(value); }
        }

        /// <summary>
        /// The setter uses setIstAusgewaehlt, which does not mark the way dirty.
        /// </summary>
        public bool IstAusgewaehlt
        {
            get { return isAusgewaehlt(); }
            set { setIstAusgewaehlt(value); }
        }

        /// <summary>
        /// The setter marks the way dirty on a real change.
        /// </summary>
        public bool IstSelektiert
        {
            get { return isSelektiert(); }
            set { setSelektiert(value); }
        }

        /// <summary>
        /// Reading returns the configured increase until the entered flag is set.
        /// </summary>
        public decimal Rentensteigerung
        {
            get { return getRentensteigerung(); }
            set { setRentensteigerung(value); }
        }

        public decimal RentensteigerungPA
        {
            get { return getRentensteigerungPA(); }
            set { setRentensteigerungPA(value); }
        }

        public bool IstRentensteigerungEingegeben
        {
            get { return isIstRentensteigerungEingegeben(); }
            set { setIstRentensteigerungEingegeben(value); }
        }

        public bool IstRentensteigerungEingegebenPA
        {
            get { return isIstRentensteigerungEingegebenPA(); }
            set { setIstRentensteigerungEingegebenPA(value); }
        }

        /// <summary>
        /// Assigning also sets the entered flag.
        /// </summary>
        public decimal BruttorenteEingegeben
        {
            get { return getBruttorenteEingegeben(); }
            set { setBruttorenteEingegeben(value); }
        }

        public decimal BruttorenteEingegebenPA
        {
            get { return getBruttorenteEingegebenPA(); }
            set { setBruttorenteEingegebenPA(value); }
        }

        /// <summary>
        /// Reading gives the calculated VI pension while the stored edit value is -1.
        /// </summary>
        public decimal BruttorenteEingegebenEdit
        {
            get { return getBruttorenteEingegebenEdit(); }
            set { setBruttorenteEingegebenEdit(value); }
        }

        public decimal BruttorenteEingegebenEditPA
        {
            get { return getBruttorenteEingegebenEditPA(); }
            set { setBruttorenteEingegebenEditPA(value); }
        }

        public bool UseHatMaximaleSparleistungBasisrente
        {
            get { return isUseHatMaximaleSparleistungBasisrente(); }
            set { setUseHatMaximaleSparleistungBasisrente(value); }
        }

        /// <summary>
        /// Reads and writes pass through the guarantee-period validation.
        /// </summary>
        public int RentengarantiezeitVI
        {
            get { return getRentengarantiezeitVI(); }
            set { setRentengarantiezeitVI(value); }
        }

        public int RentengarantiezeitPA
        {
            get { return getRentengarantiezeitPA(); }
            set { setRentengarantiezeitPA(value); }
        }

        /// <summary>
        /// Reading reports Sparleistung for any variant other than Standard.
        /// </summary>
        public Beitragsvorgabe? Beitragsvorgabe
        {
            get { return getBeitragsvorgabe(); }
            set { setBeitragsvorgabe(value); }
        }

        public Beitragsvorgabe? BeitragsvorgabePA
        {
            get { return getBeitragsvorgabePA(); }
            set { setBeitragsvorgabePA(value); }
        }

        public bool IstBruttoRenteEingegeben
        {
            get { return isIstBruttoRenteEingegeben(); }
            set { setIstBruttoRenteEingegeben(value); }
        }

        public bool RenteAnpassen
        {
            get { return isRenteAnpassen(); }
            set { setRenteAnpassen(value); }
        }

        public bool KapitalAnpassen
        {
            get { return isKapitalAnpassen(); }
            set { setKapitalAnpassen(value); }
        }

        public bool IstBruttoRenteEingegebenPA
        {
            get { return isIstBruttoRenteEingegebenPA(); }
            set { setIstBruttoRenteEingegebenPA(value); }
        }

        public bool RenteAnpassenPA
        {
            get { return isRenteAnpassenPA(); }
            set { setRenteAnpassenPA(value); }
        }

        public bool KapitalAnpassenPA
        {
            get { return isKapitalAnpassenPA(); }
            set { setKapitalAnpassenPA(value); }
        }

        public bool IstKapitalwertRentenBeginnjahrEingegeben
        {
            get { return isIstKapitalwertRentenBeginnjahrEingegeben(); }
            set { setIstKapitalwertRentenBeginnjahrEingegeben(value); }
        }

        public bool IstKapitalwertRentenBeginnjahrEingegebenPA
        {
            get { return isIstKapitalwertRentenBeginnjahrEingegebenPA(); }
            set { setIstKapitalwertRentenBeginnjahrEingegebenPA(value); }
        }

        public decimal KapitalwertRentenBeginnjahrBekannt
        {
            get { return getKapitalwertRentenBeginnjahrBekannt(); }
            set { setKapitalwertRentenBeginnjahrBekannt(value); }
        }

        public decimal KapitalwertRentenBeginnjahrBekanntPA
        {
            get { return getKapitalwertRentenBeginnjahrBekanntPA(); }
            set { setKapitalwertRentenBeginnjahrBekanntPA(value); }
        }

        /// <summary>
        /// Reading can start a calculation when the stored edit value is -1.
        /// </summary>
        public decimal KapitalwertRentenBeginnjahrBekanntEdit
        {
            get { return getKapitalwertRentenBeginnjahrBekanntEdit(); }
            set { setKapitalwertRentenBeginnjahrBekanntEdit(value); }
        }

        public decimal KapitalwertRentenBeginnjahrBekanntEditPA
        {
            get { return getKapitalwertRentenBeginnjahrBekanntEditPA(); }
            set { setKapitalwertRentenBeginnjahrBekanntEditPA(value); }
        }

        public Zahlungsweise Zahlungsweise
        {
            get { return getZahlungsweise(); }
            set { setZahlungsweise(value); }
        }

        public Beitragsvariante Beitragsvariante
        {
            get { return getBeitragsvariante(); }
            set { setBeitragsvariante(value); }
        }

        /// <summary>
        /// Reading may write the field in the minimum-deferral case.
        /// </summary>
        public int BeitragsZahlungsdauerVI
        {
            get { return getBeitragsZahlungsdauerVI(); }
            set { setBeitragsZahlungsdauerVI(value); }
        }

        public int BeitragsZahlungsdauerPA
        {
            get { return getBeitragsZahlungsdauerPA(); }
            set { setBeitragsZahlungsdauerPA(value); }
        }

        /// <summary>
        /// Reads false for SinglePremium.
        /// </summary>
        public bool BeitragsZahlungsdauerKuerzenVI
        {
            get { return isBeitragsZahlungsdauerKuerzenVI(); }
            set { setBeitragsZahlungsdauerKuerzenVI(value); }
        }

        public bool BeitragsZahlungsdauerKuerzenPA
        {
            get { return isBeitragsZahlungsdauerKuerzenPA(); }
            set { setBeitragsZahlungsdauerKuerzenPA(value); }
        }

        /// <summary>
        /// Reads false above age 68.
        /// </summary>
        public bool FENTATIAFondsVorhanden
        {
            get { return isFENTATIAFondsVorhanden(); }
            set { setFENTATIAFondsVorhanden(value); }
        }

        public decimal AnteilFENTATIAFonds
        {
            get { return getAnteilFENTATIAFonds(); }
            set { setAnteilFENTATIAFonds(value); }
        }

        /// <summary>
        /// Reads 0 above age 68, and needs a customer.
        /// </summary>
        public decimal AnteilFENTATIAFondsDefault
        {
            get { return getAnteilFENTATIAFondsDefault(); }
            set { setAnteilFENTATIAFondsDefault(value); }
        }

        public bool BerechnungViaOBVARA
        {
            get { return isBerechnungViaOBVARA(); }
            set { setBerechnungViaOBVARA(value); }
        }

        public bool BeitragsBefreiungBU_VI
        {
            get { return isBeitragsBefreiungBU_VI(); }
            set { setBeitragsBefreiungBU_VI(value); }
        }

        public bool BeitragsBefreiungBU_PA
        {
            get { return isBeitragsBefreiungBU_PA(); }
            set { setBeitragsBefreiungBU_PA(value); }
        }

        /// <summary>
        /// Reading derives a date unless the changed flag is set.
        /// </summary>
        public DateTimeJN VersicherungsbeginnVI
        {
            get { return getVersicherungsbeginnVI(); }
            set { setVersicherungsbeginnVI(value); }
        }

        public DateTimeJN VersicherungsbeginnPA
        {
            get { return getVersicherungsbeginnPA(); }
            set { setVersicherungsbeginnPA(value); }
        }

        public bool VersicherungsbeginnChangedVI
        {
            get { return isVersicherungsbeginnChangedVI(); }
            set { setVersicherungsbeginnChangedVI(value); }
        }

        public bool VersicherungsbeginnChangedPA
        {
            get { return isVersicherungsbeginnChangedPA(); }
            set { setVersicherungsbeginnChangedPA(value); }
        }

        /// <summary>
        /// Assigning replaces the applicant without passing the customer to it.
        /// </summary>
        public Antragsteller AntragstellerVI
        {
            get { return getAntragstellerVI(); }
            set { setAntragstellerVI(value); }
        }

        public Antragsteller AntragstellerPA
        {
            get { return getAntragstellerPA(); }
            set { setAntragstellerPA(value); }
        }

        #endregion
    }
}
