/*
 * Models one insurance product whose premium, minimum and maximum values and open-cover premium
 * come from quotes produced by a mapper. Setters store values and raise change events, and
 * setzeUmsetzung may also set the dirty flag. The getters for minimum and maximum values and for
 * the output quote first call cleanUp. When the object is dirty, cleanUp recomputes everything in
 * one pass: default term, minimum-contribution quote, minimum-benefit quote, maximum-benefit
 * quote, open-cover quote and finally the output quote for the chosen benefit. The default benefit
 * is five times the customer's gross income, bounded by the minimum and maximum benefit.
 */
using System;
using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Core.Module;
using SyraNor.Quotes.QuariNia;
using Common_Core;
using SyraNor.Quotes.QuariNia.Products.SKV;
using SyraNor.Quotes.QuariNia.Products;
using EvnoTo.BIO.Calc_Mapper;
using Common_Base.Application;
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Core.Basisklassen;
using Common_Base_Calc.Types.Enums;
using static Common_Core.Module.ModulEinkommen;
using Common_Core.Util;

namespace EvnoTo.BIO.Model.Szenariodaten.VALBEREL
{
    public class SKV : VALBEREL, ILebensversicherungVALBEREL
    {

        private const String KEY = "SKV";
        private const String TEXTSHORT = "Schwere Krankheiten\nVorsorge";

        /// <summary>
        /// MINLEISTUNG is the floor that cleanUp puts under the minimum benefit. MINBEITRAG is the
        /// contribution used for cleanUp's first quote and the starting value of minBeitrag.
        /// </summary>
        private static readonly decimal MINLEISTUNG = 10000;
        private static readonly decimal MINBEITRAG = 30;

        private readonly Calc_SKV_Mapper mapper = new Calc_SKV_Mapper();

        /// <summary>
        /// setValue stores either 0 or 3 here. getErhoehung reports 0 from entry age 65 whatever is
        /// stored.
        /// </summary>
        private int erhoehung = 3;
        private Decimal minBeitrag = MINBEITRAG;
        /// <summary>
        /// -1 means no term yet; cleanUp replaces it with the default term before quoting.
        /// </summary>
        private int ziellaufzeit = -1;

        /// <summary>
        /// cleanUp fills this from the open-cover quote; the setter can also set it directly.
        /// </summary>
        private decimal beitragOffeneAbsicherungCL = 0;
        private decimal bestehendeAbsicherung = 0;
        private decimal gewuenschteVersicherungssumme = 0;

        private decimal leistung = 0;
        private decimal maxBeitrag = 0;
        /// <summary>
        /// These are set only by cleanUp and stay 0 until its first run.
        /// </summary>
        private decimal minLeistung = 0;

        /// <summary>
        /// Holds the latest quote for the chosen benefit, including offer and proposal parameters.
        /// It stays null until cleanUp has completed a run.
        /// </summary>
        private SKV_Quote output;

        /// <summary>
        /// Set while cleanUp is running, so that nested calls to it return at once.
        /// </summary>
        private bool updating = false;

        public SKV()
        {
        }

        public Decimal getMaxLeistung()
        {
            return 1000000;
        }

        public Decimal getMinBeitrag()
        {
            cleanUp();
            return minBeitrag;
        }

        public void setLeistung(decimal value)
        {
            Decimal alterWert = leistung;
            // With a customer, the benefit is raised to at least the minimum benefit, which can
            // trigger cleanUp. Example: a minimum of 12000 and a value of 8000 store 12000.
            // Without a customer, the value is stored as given.
            if (getKunde() != null)
            {
                leistung = Math.Max(getMinLeistung(), value);
            }
            else
            {
                leistung = value;
            }
            doDataChangedEvent(alterWert, leistung);
        }

        /// <summary>
        /// Returns 0 outside the calculable age range. Otherwise it returns the stored benefit once
        /// defaults were changed, and the income-based default before that.
        /// </summary>
        public Decimal getLeistung()
        {
            if (!isBerechnung())
            {
                return 0;
            }
            if (isDefaultGeandert())
            {
                return leistung;
            }

            return getDefaultGewuenschteVersicherungssummeCL();

        }

        public Decimal getMaxBeitrag()
        {
            cleanUp();
            return maxBeitrag;
        }

        public Decimal getMinLeistung()
        {
            cleanUp();
            return minLeistung;
        }

        /// <summary>
        /// A nonzero desired sum goes through setMinMAX with the minimum benefit, converted to an
        /// integer, and the maximum benefit, but only once defaults were changed. A zero sum uses
        /// the income-based default. A nonzero sum with unchanged defaults returns getLeistung.
        /// </summary>
        public Decimal getGewuenschteVersicherungssumme()
        {
            if (isDefaultGeandert() && gewuenschteVersicherungssumme != 0)
            {
                return setMinMAX(gewuenschteVersicherungssumme, Convert.ToInt32(getMinLeistung()), getMaxLeistung());
            }
            else if (gewuenschteVersicherungssumme == 0)
            {
                return getDefaultGewuenschteVersicherungssummeCL();
            }
            else
            {
                return getLeistung();
            }
        }

        /// <summary>
        /// The three pension arguments are only passed on and do not change the result. The result
        /// is the desired sum minus the stored existing cover, not below 0. Example: 150000 desired
        /// and 40000 existing give 110000.
        /// </summary>
        public decimal getOffeneAbsicherungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            return Math.Max(0, getGewuenschteVersicherungssumme() - getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU));
        }

        /// <summary>
        /// The old state is read before setUmsetzen overwrites it. The term flag and the dirty mark
        /// are set only when switching from off to on with the default start. Switching off resets
        /// the benefit to 0 and ends lifetime cover. Switching on from off sets the benefit to the
        /// minimum or to the open cover. The final change event fires only if the object is not
        /// dirty afterwards.
        /// </summary>
        public void setzeUmsetzung(Boolean umsetzung, Boolean mitDefaultRentenginn, Boolean setzteMinimum, decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {

            if (!isUmsetzen())
            {
                if (umsetzung)
                {
                    if (mitDefaultRentenginn)
                    {
                        ((BIOSzenario)getKunde().getSzenario()).setLaufzeitAngepasst(getKey());
                        setDirty(true);
                    }
                }
            }

            bool alterWert = isUmsetzen();
            setUmsetzen(umsetzung);

            if (!umsetzung)
            {
                setLeistung(0);
                setLebenslang(false);
                setZiellaufzeit(getZiellaufzeit());
            }
            else if (alterWert != umsetzung)
            {
                if (setzteMinimum)
                {
                    setLeistung(getMinLeistung());
                }
                else
                {
                    setLeistung(getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU));
                }
            }

            if (!isDirty())
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Returns 0 outside the calculable age range. Otherwise it returns the premium of the
        /// cached output quote, or 0.00 when there is no quote output.
        /// </summary>
        public Decimal getBeitrag()
        {
            if (!isBerechnung())
            {
                return 0;
            }
            if (getOutput() != null && getOutput().Output != null)
            {
                return getOutput().Output.CalculatedPremium;
            }
            return 0.00M;
        }

        public string getKey()
        {
            return KEY;
        }

        public string getTextShort()
        {
            return TEXTSHORT;
        }

        public bool isProduktMitMonatlicherLeistung()
        {
            return false;
        }

        public Decimal getUmgesetzteVersicherungssummeGesamt()
        {
            if (isUmsetzen())
            {
                return getLeistung();
            }
            else
            {
                return 0;
            }
        }

        public Decimal getBestehendeAbsicherungGesamt(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            return bestehendeAbsicherung;
        }

        /// <summary>
        /// Recomputes if dirty, then returns the cached quote or a fresh empty quote, so the result
        /// is never null.
        /// </summary>
        public SKV_Quote getOutput()
        {
            cleanUp();
            if (output != null)
                return output;
            return new SKV_Quote();
        }

        /// <summary>
        /// Calculation runs only for entry ages 1 to 69 at the insurance start. Without a customer
        /// the check is skipped and true is returned.
        /// </summary>
        public bool isBerechnung()
        {
            if (getKunde() != null)
            {
                if (getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) > 69
                    || (getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) < 1))
                    return false;
            }
            return true;
        }

        public void setMinBeitrag(decimal value)
        {
            minBeitrag = value;
        }

        public void setZiellaufzeit(int value)
        {
            ziellaufzeit = value;
        }

        public void setDefaultLaufzeit()
        {
            if (!isUmsetzen())
            {
                setZiellaufzeit(getDefaultLaufzeit());
            }
        }

        /// <summary>
        /// The term runs up to the age from getRentenbeginnAlter, capped so it does not go past age
        /// 99, and is at least 12. Example: entry age 40 and age 67 give min(27, 59) = 27. Entry
        /// age 60 and age 62 give min(2, 39) = 2, which is raised to 12.
        /// </summary>
        public int getDefaultLaufzeit()
        {
            int alterAlsa = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.KUNDE);
            int alterAsa = getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn());
            int alterMaxLaufzeit = 99 - alterAsa;
            return Math.Max(12, Math.Min(alterAlsa - alterAsa, alterMaxLaufzeit));
        }

        /// <summary>
        /// Lifetime cover reports a term of 0. Otherwise the stored term is returned, which is -1
        /// until cleanUp or a setter replaces it.
        /// </summary>
        public int getZiellaufzeit()
        {
            if (isLebenslang())
            {
                return 0;
            }
            return ziellaufzeit;
        }

        /// <summary>
        /// Takes five times the current-year gross income, rounds it to whole thousands with halves
        /// away from zero, raises it to at least the rounded-up minimum benefit and caps it at
        /// 1,000,000. Example: an income of 43,300 gives 216.5, which rounds to 217 and yields
        /// 217,000.
        /// </summary>
        private Decimal getDefaultGewuenschteVersicherungssummeCL()
        {
            if (getKunde() == null)
            {
                return 0;
            }
            return Math.Min(
                    Math.Max(
                            Math.Round(
                                    5 *
                                            getSummeGesamtBruttoeinkommenAktuellesJahr() / 1000, MidpointRounding.AwayFromZero) *
                                    1000,
                            Math.Ceiling(getMinLeistung())),
                    getMaxLeistung());
        }

        public void setErhoehung(int value)
        {
            erhoehung = value;
        }

        /// <summary>
        /// Needs a customer, since the entry age is read from it.
        /// </summary>
        public int getErhoehung()
        {
            if (getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) >= 65)
            {
                return 0;
            }
            else
            {
                return erhoehung;
            }
        }

        public void setBestehendeAbsicherung(decimal value)
        {
            Decimal alterWert = bestehendeAbsicherung;
            bestehendeAbsicherung = value;
            doDataChangedEvent(alterWert, bestehendeAbsicherung);
        }

        public void setGewuenschteVersicherungssumme(decimal value)
        {
            Decimal alterWert = gewuenschteVersicherungssumme;
            gewuenschteVersicherungssumme = value;
            doDataChangedEvent(alterWert, gewuenschteVersicherungssumme);
        }

        /// <summary>
        /// When implemented, the benefit goes through setMinMAX with the minimum and maximum
        /// benefit, is rounded away from zero and is subtracted from the open cover, with a floor
        /// of 0. Example: an open cover of 110000 and a benefit of 80000 leave 30000.
        /// </summary>
        public Decimal getAbsicherungslueckeNachUmsetzungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            if (isUmsetzen())
            {
                decimal umsetzung = Math.Round(setMinMAX(getLeistung(), Convert.ToInt32(getMinLeistung()), getMaxLeistung()), MidpointRounding.AwayFromZero);
                return Math.Max(getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU) - umsetzung, 0.00M);
            }
            else
            {
                return getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            }
        }

        public void setBeitragOffeneAbsicherungCL(decimal value)
        {
            beitragOffeneAbsicherungCL = value;
        }

        public Decimal getBeitragOffeneAbsicherungCL()
        {
            return beitragOffeneAbsicherungCL;
        }

        /// <summary>
        /// Quotes from a contribution, with the true flag as in cleanUp's first contribution-based
        /// quote. The resulting benefit is capped at the maximum benefit and raised to at least
        /// 10000. Without a quote output the result is 0.
        /// </summary>
        public decimal berechneLeistung(decimal beitrag)
        {
            SKV_Quote quote = mapper.berechne(getErhoehung(), beitrag, getZiellaufzeit(), isLebenslang(), true, getVersicherungsbeginn(), null, null);
            if (quote != null && quote.Output != null)
            {
                Decimal berechneteLeistung = Math.Min(quote.Output.Life1SumAssuredSeriousIllness, getMaxLeistung());
                berechneteLeistung = Math.Max(10000, berechneteLeistung);
                return (berechneteLeistung);
            }
            return 0;
        }

        protected override void cleanUp()
        {
            // The updating flag is set first because the getters called below call cleanUp again.
            // Those nested calls see the flag and return at once.
            if (isDirty() && !updating)
            {
                updating = true;

                try
                {
                    // Makes sure a real term exists before any quote uses getZiellaufzeit.
                    if (ziellaufzeit == -1)
                    {
                        ziellaufzeit = getDefaultLaufzeit();
                    }

                    // Quotes the fixed minimum contribution to get the minimum benefit and the
                    // actual minimum premium.
                    SKV_Quote basisQuote =
                            mapper.berechne(
                                    getErhoehung(),
                                    MINBEITRAG,
                                    getZiellaufzeit(),
                                    isLebenslang(),
                                    true,
                                    getVersicherungsbeginn(),
                                    null,
                                    null
                                    );

                    if (basisQuote != null && basisQuote.Output != null)
                    {
                        minLeistung = basisQuote.Output.Life1SumAssuredSeriousIllness;
                        setMinBeitrag(basisQuote.Output.CalculatedPremium);
                    }

                    // Also runs when the first quote failed, because minLeistung is then still 0.
                    // The benefit is fixed at 10000, and the minimum premium is quoted again from
                    // that benefit.
                    if (minLeistung < MINLEISTUNG)
                    {
                        minLeistung = MINLEISTUNG;
                        basisQuote =
                                mapper.berechne(
                                        getErhoehung(),
                                        minLeistung,
                                        getZiellaufzeit(),
                                        isLebenslang(),
                                        false,
                                        getVersicherungsbeginn(),
                                        null,
                                        null);

                        if (basisQuote != null && basisQuote.Output != null)
                        {
                            setMinBeitrag(basisQuote.Output.CalculatedPremium);
                        }
                    }

                    basisQuote =
                            mapper.berechne(
                                    getErhoehung(),
                                    getMaxLeistung(),
                                    getZiellaufzeit(),
                                    isLebenslang(),
                                    false,
                                    getVersicherungsbeginn(),
                                    null,
                                    null);

                    if (basisQuote != null && basisQuote.Output != null)
                    {
                        maxBeitrag = basisQuote.Output.CalculatedPremium;
                    }

                    // getOffeneAbsicherungCL reads the minimum benefit through getMinLeistung. Its
                    // nested cleanUp returns at once, so the value set above is used.
                    basisQuote =
                            mapper.berechne(
                                    getErhoehung(),
                                    getOffeneAbsicherungCL(0, 0, 0),
                                    getZiellaufzeit(),
                                    isLebenslang(),
                                    false,
                                    getVersicherungsbeginn(),
                                    null,
                                    null);
                    if (basisQuote != null && basisQuote.Output != null)
                    {
                        beitragOffeneAbsicherungCL = basisQuote.Output.CalculatedPremium;
                    }
                    else
                    {
                        // Without a quote result, an open cover above 0 and up to the minimum
                        // benefit is charged the minimum premium, and anything else is charged 0.
                        if (getOffeneAbsicherungCL(0, 0, 0) > 0 && getOffeneAbsicherungCL(0, 0, 0) <= minLeistung)
                        {
                            beitragOffeneAbsicherungCL = getMinBeitrag();
                        }
                        else
                        {
                            beitragOffeneAbsicherungCL = 0;
                        }
                    }

                    // getBeitrag reports the premium of this quote.
                    output =
                            mapper.berechne(
                                    getErhoehung(),
                                    getLeistung(),
                                    getZiellaufzeit(),
                                    isLebenslang(),
                                    false,
                                    getVersicherungsbeginn(),
                                    getOfferParameter(),
                                    getProposalParameter());
                }
                finally
                {
                    // If a quote throws, the reset in finally keeps later cleanUp calls from being
                    // blocked. The dirty flag then stays set, because setDirty(false) is reached
                    // only after a normal finish.
                    updating = false;
                }
                setDirty(false);
            }
        }

        /// <summary>
        /// Any nonzero increase argument is stored as 3. Marking defaults as changed makes
        /// getLeistung return the stored benefit from then on.
        /// </summary>
        public void setValue(int erhoehung1, int laufzeit, Boolean lebenslang1)
        {
            if (erhoehung1 == 0)
            {
                setErhoehung(0);
            }
            else
            {
                setErhoehung(3);
            }
            setZiellaufzeit(laufzeit);
            setLebenslang(lebenslang1);
            setDefaultGeandert(true);
            doDataChangedEvent();
        }

        /// <summary>
        /// After customer data changes, a stored term below 12 or one that runs past age 99 is
        /// reset to the default. This also replaces the initial -1.
        /// </summary>
        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();

            int alterMaxLaufzeit = 99 - getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn());
            if (this.ziellaufzeit < 12 || this.ziellaufzeit > alterMaxLaufzeit)
            {
                setZiellaufzeit(getDefaultLaufzeit());
            }
        }

        #region Properties

        public int Ziellaufzeit
        {
            get
            {
                return getZiellaufzeit();
            }
            set
            {
                setZiellaufzeit(value);
            }
        }

        public decimal Leistung
        {
            get
            {
                return getLeistung();
            }
            set
            {
                setLeistung(value);
            }
        }

        public int Erhoehung
        {
            get
            {
                return getErhoehung();
            }
            set
            {
                setErhoehung(value);
            }
        }

        /// <summary>
        /// The getter passes zeros because this product ignores the pension arguments.
        /// </summary>
        public decimal BestehendeAbsicherung
        {
            get
            {
                return getBestehendeAbsicherungGesamt(0, 0, 0);
            }
            set
            {
                setBestehendeAbsicherung(value);
            }
        }

        public decimal GewuenschteVersicherungssumme
        {
            get
            {
                return getGewuenschteVersicherungssumme();
            }
            set
            {
                setGewuenschteVersicherungssumme(value);
            }
        }

        public decimal BeitragOffeneAbsicherungCL
        {
            get
            {
                return getBeitragOffeneAbsicherungCL();
            }
            set
            {
                setBeitragOffeneAbsicherungCL(value);
            }
        }

        #endregion
    }
}
