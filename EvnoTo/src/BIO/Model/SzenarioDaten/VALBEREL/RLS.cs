using System;

using SyraNor.Quotes.QuariNia.Products.RLS;
using SyraNor.Quotes.QuariNia.Enums;
using EvraRia.Util;

using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Calc_Mapper;

using Common_Base_Calc.Types.Enums;

namespace EvnoTo.BIO.Model.Szenariodaten.VALBEREL
{
    ///<summary>
    /// melbeRex-Daten für  "RisikoLeben" 
    ///</summary>
    ///
    public class RLS:VALBEREL, ILebensversicherungVALBEREL
    {

        #region private Members
        /// <summary>
        /// Term life cover (RLS): the minimum benefit, maximum premium and premium for the open gap
        /// are cached and refreshed in cleanUp.
        /// </summary>
        Calc_RLS_Mapper mapper = new Calc_RLS_Mapper();

        private const string KEY = "RLS";
        private const string TEXTSHORT = "RISIKOLEBEN";
        /// <summary>
        /// Premium used in cleanUp to derive the minimum benefit by quoting backwards from premium
        /// to sum assured.
        /// </summary>
        public static readonly decimal MINBEITRAG = 0.75M;
        private Calculator_Types calculatorType = Calculator_Types.CLPP_ECO_LIFE;
        private decimal beitragOffeneAbsicherungCL;
        private decimal bestehendeAbsicherung = 0;
        private decimal gewuenschteVersicherungssumme = 0;
        private int erhoehung = 3;
        private decimal leistung = 0;
        private decimal maxBeitrag;
        private decimal minBeitrag = MINBEITRAG;
        private decimal minLeistung;
        private bool motorcyclist;
        /// <summary>
        /// -1 means no term set yet; cleanUp replaces it with the default term before quoting.
        /// </summary>
        private int ziellaufzeit = -1;
        private RLS_Quote output;
        #endregion

        #region standard implementations
        /// <summary>
        /// Getter wegen Mindest Berechnung
        /// </summary>
        public decimal getMaxLeistung()
        {
            return 5000000M;
        }

        /// <summary>
        /// Getter wegen Mindest Berechnung
        /// </summary>
        public decimal getMinBeitrag()
        {
            // The limits come from the last cleanUp; reading them refreshes the cache first when
            // dirty.
            cleanUp();
            return minBeitrag;
        }

        /// <summary>
        /// Getter der GewuenschteVersicherungssumme.
        /// 
        /// Begründung/Semantik siehe Kapitel "Umgang mit der Gewünschten/Umgesetzten Versicherungssumme" im AVAR-Entwicklerhandbuch bzw. bei "RisikoLebenVALBEREL.getGewuenschteVersicherungssumme()"
        /// </summary>
        /// <returns>Gewünschte Versicherungssumme</returns>
        public decimal getGewuenschteVersicherungssumme()
        {
            // An explicit desired sum counts only once defaults were changed, and is then clamped
            // to [min benefit, 5000000]. If it is 0 the income-based default applies.
            if (isDefaultGeandert() && gewuenschteVersicherungssumme != 0)
            {
                return setMinMAX(gewuenschteVersicherungssumme, Convert.ToInt32(getMinLeistung()), getMaxLeistung());
            }

            if (gewuenschteVersicherungssumme == 0)
            {
                return getDefaultGewuenschteVersicherungssumme();
            }
            // Reached only when a desired sum is set but defaults are unchanged; the current
            // benefit is returned instead of the stored value.
            return getLeistung();
        }

        /// <summary>
        /// Getter wegen Mindest Berechnung
        /// </summary>
        /// <returns></returns>
        public decimal getMaxBeitrag()
        {
            cleanUp();
            return maxBeitrag;
        }

        /// <summary>
        /// Getter wegen Mindestberechnung
        /// </summary>
        /// <returns></returns>
        public decimal getMinLeistung()
        {
            cleanUp();
            return minLeistung;
        }

        /// <summary>
        /// Setzt die Leistung des Produktes 
        /// </summary>
        public void setLeistung(decimal value)
        {
            var old = leistung;
            if (getKunde() != null)
            {
                // With a client the benefit never goes below the current minimum benefit; reading
                // that minimum may trigger a recalculation.
                leistung = Math.Max(getMinLeistung(), value);
            }
            else {
                leistung = value;
            }
            doDataChangedEvent(old, leistung);
        }

        /// <summary>
        /// Setzt die beitrag des Produktes 
        /// </summary>
        public decimal getLeistung()
        {
            if (!isBerechnung())
            {
                return 0;
            }
            // Until the user changes defaults the benefit follows the income-based default,
            // rounded to 2 places, and the stored value is ignored.
            if (isDefaultGeandert())
            {
                return leistung;
            }
            return MathUtilsJN.round(getDefaultGewuenschteVersicherungssumme(), 2);
        }

        /// <summary>
        /// Getter des setzt die offenen Absicherung in den Interessendaten
        /// </summary>
        public decimal getOffeneAbsicherungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            return Math.Max(0, getGewuenschteVersicherungssumme() - getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU));
        }

        /// <summary>
        /// Getter der SummeBestehendeAbsicherungKapital
        /// </summary>
        public decimal getBestehendeAbsicherungGesamt(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            return bestehendeAbsicherung;
        }

        /// <summary>
        /// setzt den Einschluss bzw. den Ausschluss des jeweiligen Produktes für den Abschluß
        /// </summary>
        /// <param name="umsetzung">einschließen bzw. ausschließen des Produktes</param>
        /// <param name="mitDefaultRentenginn">setz den Rentenbeginn auf Default</param>
        /// <param name="setzteMinimum">setzt die gewünschte Biometrie auf Minimum</param>
        public void setzeUmsetzung(bool umsetzung, bool mitDefaultRentenginn, bool setzteMinimum, decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            if (!isUmsetzen())
            {
                if (umsetzung)
                {
                    if (mitDefaultRentenginn)
                    {
                        // neuen Default für alle Versicherungen setzen
                        ((BIOSzenario)getKunde().getSzenario()).setLaufzeitAngepasst(getKey());
                        setDirty(true);
                    }
                }
            }
            bool vor_versicherungsbeginn = isUmsetzen();
            setUmsetzen(umsetzung);
            // Removing the product resets the benefit (raised to the minimum when a client exists)
            // and the term to default, even when it was already excluded.
            if (!umsetzung)
            {
                setLeistung(0);
                setZiellaufzeit(getDefaultZielllaufzeit());
            }
            else if (vor_versicherungsbeginn != umsetzung)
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
            // When dirty, no event is raised here; the change takes effect on the next
            // recalculation.
            if (!isDirty())
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// Getter der Beitrag auf den gerechnet wird
        /// </summary>
        /// <returns>Beitrag</returns>
        public decimal getBeitrag()
        {
            if (!isBerechnung())
            {
                return 0;
            }
            if (getOutput() != null && getOutput().Output != null)
            {
                return getOutput().Output.RegularPremium;
            }
            return 0;
        }
        #endregion

        #region from ILebensversicherungsVALBEREL

        /// 
        /// Getter des Keys von 
        /// @return key
        /// 
        ///
        public string getKey()
        {
            return KEY;
        }

        /// 
        /// Getter der Kurzbezeichnung(Textkey) 
        /// @return TextKey
        /// 
        ///
        public string getTextShort()
        {
            return TEXTSHORT;
        }

        /// 
        /// Gibt an ob das Produkt eine mtl. Leistung hat
        /// @return False   
        ///
        public bool isProduktMitMonatlicherLeistung()
        {
            return false;
        }

        public decimal getUmgesetzteVersicherungssummeGesamt()
        {
            if (isUmsetzen())
            {
                return getLeistung();
            }
            return 0;
        }

        /// <summary>
        /// Getter des output Quote
        /// </summary>
        /// <returns></returns>
        public RLS_Quote getOutput()
        {
            cleanUp();
            if (output != null)
            {
                return output;
            }
            return new RLS_Quote();
        }

        /// <summary>
        /// Gibt an ob überhaupt eine Berechnung durchgeführt werden darf
        /// </summary>
        /// <returns></returns>
        public bool isBerechnung()
        {
            if (getKunde() != null)
            {
                // Calculation is allowed only for exact ages 18 to 69 at insurance start.
                if (getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) > 69 || getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) < 18)
                {
                    return false;
                }
            }
            return true;
        }
        #endregion

        #region erzeuger_methoden
        /// <summary>
        /// Setzt den Wert für den Minbeitrag
        /// </summary>
        /// <param name="value">Minbeitrag</param>
        public void setMinBeitrag(decimal value)
        {
            minBeitrag = value;
        }   


        /// <summary>
        /// Setzt den Wert für den ZielLaufzeit
        /// </summary>
        public void setZiellaufzeit(int value)
        {
            ziellaufzeit = value;
        }


        /// <summary>
        /// Getter der ZielLaufzeit
        ///  Maximal sind 80 Jahre, davon Kundenalter abziehen
        ///  Minimum 10 Jahre, Maximum 40 Jahre
        /// </summary>
        /// <returns></returns>
        public int getZiellaufzeit()
        {
            // Whole-life cover uses term 0 regardless of the stored term.
            if (isLebenslang())
            {
                return 0;
            }
            return ziellaufzeit;
        }

        /// <summary>
        /// Getter der Default-ZielLaufzeit
        /// 
        /// "Maximal sind 80 Jahre, davon Kundenalter abziehen
        ///  Minimum 10 Jahre, Maximum 40 Jahre"
        /// </summary>
        /// <returns></returns>
        public int getDefaultZielllaufzeit()
        {
            // Default term = years to statutory retirement, capped at 80 minus age and at 40, with
            // at least 10. Example: age 35, retirement 67 gives min(32, min(45, 40)) = 32; age 75
            // gives 10.
            int laufzeitBisRVBeginn = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.ViPa01) - getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn());
            int laufzeitBis80 = Math.Min(80 - getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()), 40);
            return Math.Max(10, Math.Min(laufzeitBisRVBeginn, laufzeitBis80));
        }

        /// <summary>
        /// setzt die Default Laufzeit
        /// </summary>
        public void setDefaultLaufzeit()
        {
            if (!isUmsetzen())
            {
                setZiellaufzeit(getDefaultZielllaufzeit());
            }
        }


        /// <summary>
        /// Setzt den Wert für die Erhoehung
        /// </summary>
        public void setErhoehung(int value)
        {
            erhoehung = value;
        }

        /// <summary>
        /// Getter die Erhoehung
        /// </summary>
        public int getErhoehung()
        {
            return erhoehung;
        }

        /// <summary>
        /// setzt einen ob eine Person ein Motorrad fährt oder nicht
        /// </summary>
        /// <param name="value">ein Motorrad fährt</param>
        public void setMotorcyclist(bool value)
        {
            var old = motorcyclist;
            motorcyclist = value;
            doDataChangedEvent(old, motorcyclist);
        }

        /// <summary>
        /// Getter ob eine Person ein Motorrad fährt
        /// </summary>
        ///<returns>ein Motorrad fährt</returns>
        public bool isMotorcyclist()
        {
            return motorcyclist;
        }

        /// <summary>
        /// Setzt die CalculatorType
        /// </summary>
        /// <param name="value"></param>
        public void setCalculatorType(Calculator_Types value)
        {
            calculatorType = value;
        }
        /// <summary>
        /// Getter der CalculatorType
        /// </summary>
        public Calculator_Types getCalculatorType()
        {
            return calculatorType;
        }

        /// <summary>
        /// Setzt der Beitrag für die Offenen Absicherung nach Calc
        /// </summary>
        /// <param name="value"></param>
        public void setBeitragOffeneAbsicherungCL(decimal value)
        {
            beitragOffeneAbsicherungCL = value;
        }

        /// <summary>
        /// Getter der Beitrag für die Offenen Absicherung nach Calc
        /// </summary>
        public decimal getBeitragOffeneAbsicherungCL()
        {
            return beitragOffeneAbsicherungCL;
        }

        /// <summary>
        /// Setzten der GewuenschteVersicherungssumme
        /// </summary>
        /// <param name="value"></param>
        public void setGewuenschteVersicherungssumme(decimal value)
        {
            var old = gewuenschteVersicherungssumme;
            gewuenschteVersicherungssumme = value;
            doDataChangedEvent(old, gewuenschteVersicherungssumme);
        }

        /// <summary>
        /// Setter der SummeBestehendeAbsicherungKapital
        /// </summary>
        /// <param name="value"></param>
        public void setBestehendeAbsicherung(decimal value)
        {
            var old = bestehendeAbsicherung;
            bestehendeAbsicherung = value;
            doDataChangedEvent(old, bestehendeAbsicherung);
        }
        /// <summary>
        /// Getter der Absicherungslücke nach Umsetzung
        /// </summary>
        /// <returns>Absicherungslücke nach Umsetzung</returns>
        public decimal getAbsicherungslueckeNachUmsetzungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            if (isUmsetzen())
            {                
                // The implemented capital is clamped to [min, max] and rounded away from zero to
                // whole units before it is subtracted.
                decimal summeUmgesetzteKapital = Math.Round(setMinMAX(getLeistung(), Convert.ToInt32(getMinLeistung()), getMaxLeistung()), MidpointRounding.AwayFromZero);
                return Math.Max(getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU) - summeUmgesetzteKapital, 0);
            }
            return getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
        }

        /// <summary>
        /// Produkt-Defaultkriterium: GewuenschteVersicherungssumme liegt bei 3* BruttoEinkommen,
        /// mindestens bei MinBeitrag und maximal bei MaxBeitrag
        /// </summary>
        /// <returns></returns>
        private decimal getDefaultGewuenschteVersicherungssumme()
        {
            // vorläufige Quick&Dirty Lösung während der Konstruktion, wenn der Kunde noch fehlt
            if (getKunde() == null)
            {
                return 0M;
            }

            // Default = 3 times gross yearly income, rounded to thousands, at least the minimum
            // benefit rounded up, at most 5000000. Example: income 41700 gives 125100, which
            // rounds to 125000.
            return Math.Min(Math.Max(Math.Round((3 * getSummeGesamtBruttoeinkommenAktuellesJahr()) / 1000, MidpointRounding.AwayFromZero) * 1000, Math.Ceiling(getMinLeistung())), getMaxLeistung());
        }

        /// <summary>
        /// Setzt den Wert für das Produkt
        /// </summary>
        /// <param name="ziellaufzeit">Ziellaufzeit</param>
        /// <param name="calculatorType">Calculator Type 0 = regular</param>
        /// <param name="index">Ob Index 0:Keine 1:linear 2:jährlich 10%</param>
        public void setValue(int ziellaufzeit, int calculatorType, int index)
        {
            setZiellaufzeit(ziellaufzeit);
            if (calculatorType == 0)
            {
                setCalculatorType(Calculator_Types.CLPP_ECO_LIFE);
            }
            else
            {
                setCalculatorType(Calculator_Types.CLPP_ECO);
            }

            switch (index)
            {
                // Index code 0 gives 0, code 1 gives 3, and every other code gives 5.
                case 0:
                    setErhoehung(0);
                    break;
                case 1:
                    setErhoehung(3);
                    break;
                default:
                    setErhoehung(5);
                    break;
            }
            setDefaultGeandert(true);
            doDataChangedEvent();
        }

        /// <summary>
        /// Berechnet die Leistung
        /// </summary>
        /// <param name="beitrag">Beitrag</param>
        /// <returns>Leistung</returns>
        public decimal berechneLeistung(decimal beitrag)
        {
            RLS_Quote rls = mapper.berechne(getCalculatorType(), getVersicherungsbeginn(), null, null, isMotorcyclist(), getZiellaufzeit(), true, beitrag, getErhoehung());
            if (rls != null && rls.Output != null)
            {
                return rls.Output.Life1SumAssured;
            }
            return 0M;
        }

        #endregion

        #region aspectweaving
        private bool updating;

        /// <summary>
        /// was beim "Protect" passieren soll,wenn isDirty gesetzt ist
        ///  (muss z. T. überschrieben bzw. implementiert werden)
        /// </summary>
        protected override void cleanUp()
        {
            if (isDirty() && !updating)
            {
                updating = true;
                try
                {
                    // The term must be set before the first quote because all four quotes below use
                    // it.
                    if (ziellaufzeit == -1)
                    {
                        ziellaufzeit = getDefaultZielllaufzeit();
                    }
                    // Backward quote: from the minimum premium to the smallest sum assured, which sets
                    // minLeistung and the actual minimum premium.
                    RLS_Quote rls = mapper.berechne(getCalculatorType(), getVersicherungsbeginn(), null, null, isMotorcyclist(), getZiellaufzeit(), true, MINBEITRAG, getErhoehung());
                    if (rls != null && rls.Output != null)
                    {
                        minLeistung = rls.Output.Life1SumAssured;
                        setMinBeitrag(rls.Output.RegularPremium);
                    }
                    rls = mapper.berechne(getCalculatorType(), getVersicherungsbeginn(), null, null, isMotorcyclist(), getZiellaufzeit(), false, getMaxLeistung(), getErhoehung());
                    if (rls != null && rls.Output != null)
                    {
                        maxBeitrag = rls.Output.RegularPremium;
                    }
                    // Premium for the open gap, never below the minimum premium. Without a quote, a
                    // gap at or below the minimum benefit still costs the minimum premium.
                    rls = mapper.berechne(getCalculatorType(), getVersicherungsbeginn(), null, null, isMotorcyclist(), getZiellaufzeit(), false, getOffeneAbsicherungCL(0, 0, 0), getErhoehung());
                    if (rls != null && rls.Output != null)
                    {
                        if (rls.Output.RegularPremium < getMinBeitrag())
                        {
                            beitragOffeneAbsicherungCL = getMinBeitrag();
                        }
                        else
                        {
                            beitragOffeneAbsicherungCL = rls.Output.RegularPremium;
                        }
                    }
                    else if (getOffeneAbsicherungCL(0, 0, 0) > 0 && getOffeneAbsicherungCL(0, 0, 0) <= minLeistung)
                    {
                        beitragOffeneAbsicherungCL = getMinBeitrag();
                    }
                    else 
                    {
                        beitragOffeneAbsicherungCL = 0M;
                    }

                    // The main quote runs last, so getLeistung and the limits it reads come from the
                    // values set above.
                    output = mapper.berechne(getCalculatorType(), getVersicherungsbeginn(), getOfferParameter(), getProposalParameter(), isMotorcyclist(), getZiellaufzeit(), false, getLeistung(), getErhoehung());
                }
                finally
                {
                    updating = false;
                }
                setDirty(false);
            }
        }
        #endregion

        #region Kunde methode
        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();
            int laufzeitBis80 = Math.Min(80 - getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()), 40);
            // After client data changes, a term under 10 or past min(80 - age, 40) is reset to the
            // default.
            if (ziellaufzeit < 10 || ziellaufzeit > laufzeitBis80)
            {
                setZiellaufzeit(getDefaultZielllaufzeit());
            }
        }
        #endregion

        #region visible members
        public int Ziellaufzeit
        {
            set { setZiellaufzeit(value); }
            get { return getZiellaufzeit(); }
        }

        public bool Motorcyclist
        {
            set { setMotorcyclist(value); }
            get { return isMotorcyclist(); }
        }

        public Calculator_Types CalculatorType
        {
            set { setCalculatorType(value); }
            get { return getCalculatorType(); }
        }

        public decimal Leistung
        {
            set { setLeistung(value); }
            get { return getLeistung(); }
        }

        public decimal BestehendeAbsicherung
        {
            set { setBestehendeAbsicherung(value); }
            get { return getBestehendeAbsicherungGesamt(0.0M, 0.0M, 0.0M); }
        }

        public decimal GewuenschteVersicherungssumme
        {
            set { setGewuenschteVersicherungssumme(value); }
            get { return getGewuenschteVersicherungssumme(); }
        }

        public decimal BeitragOffeneAbsicherungCL
        {
            set { setBeitragOffeneAbsicherungCL(value); }
            get { return getBeitragOffeneAbsicherungCL(); }
        }

        public int Erhoehung
        {
            set { setErhoehung(value); }
            get { return getErhoehung(); }
        }
        #endregion
    }
}
