/*
 * Stores a scenario's loan settings and computes the loan plan from them on demand. Most setters
 * pass the old and new values to doDataChangedEvent. getDarlehensangabe calls cleanUp, which
 * rebuilds the cached DarlehenOutput when the object is dirty or nothing has been cached yet. To
 * do this it collects the loan sum, term and discount factor from the scenario, its own rates and
 * fixed years, a marginal tax rate, and the calculation date. It then passes them to
 * Calc_AnnuitaetenDarlehen.berechneAnnuitaetAlleJahre.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Util;
using System;
using Tool_Core.BRASANOR.Calc;
using Tool_Core.BRASANOR.Calc.Types;

namespace Tool_Core.BRASANOR.Model.SzenarioDaten
{
    [Serializable]
    public class Darlehen : AbstractBaseObject
    {
        /// <summary>
        /// Defaults are an Auszahlung of 1, a 15-year fixed-rate period and an annuity loan. None
        /// of the shown calculation steps use Auszahlung or ZinssatzEffektiv.
        /// </summary>
        private Decimal auszahlung = new Decimal(1);
        private Decimal zinssatzNominal;
        private Decimal zinssatzEffektiv;
        private int festschreibungZinsSatzJahre = 15;
        private Decimal zinssatzNachFestschreibung;
        /// <summary>
        /// Cached result of the last cleanUp run. It is null until the first computation.
        /// </summary>
        private DarlehenOutput darlehensangaben;
        private Calc_AnnuitaetenDarlehen.Darlehensart darlehensart = Calc_AnnuitaetenDarlehen.Darlehensart.ANNUITAETENDARLEHEN;
        private Zahlungsweise zahlungsweise;

        public Decimal Auszahlung
        {
            get { return getAuszahlung(); }
            set
            {
                setAuszahlung(value);
            }
        }

        public Calc_AnnuitaetenDarlehen.Darlehensart Darlehensart
        {
            get { return getDarlehensart(); }
            set
            {
                setDarlehensart(value);
            }
        }

        public Decimal ZinssatzNominal
        {
            get { return getZinssatzNominal(); }
            set
            {
                setZinssatzNominal(value);
            }
        }

        public Decimal ZinssatzEffektiv
        {
            get { return getZinssatzEffektiv(); }
            set
            {
                setZinssatzEffektiv(value);
            }
        }

        public int FestschreibungZinsSatzJahre
        {
            get { return getFestschreibungZinsSatzJahre(); }
            set
            {
                setFestschreibungZinsSatzJahre(value);
            }
        }

        public Decimal ZinssatzNachFestschreibung
        {
            get { return getZinssatzNachFestschreibung(); }
            set
            {
                setZinssatzNachFestschreibung(value);
            }
        }

        public Zahlungsweise Zahlungsweise
        {
            get { return getZahlungsweise(); }
            set
            {
                setZahlungsweise(value);
            }
        }

        public void setAuszahlung(Decimal value)
        {
            Decimal oldValue = auszahlung;
            auszahlung = value;
            doDataChangedEvent(oldValue, auszahlung);
        }

        public Decimal getAuszahlung()
        {
            return auszahlung;
        }

        /// <summary>
        /// Unlike the other setters, this one stores the loan type without calling
        /// doDataChangedEvent.
        /// </summary>
        public void setDarlehensart(Calc_AnnuitaetenDarlehen.Darlehensart value)
        {
            darlehensart = value;
        }

        public Calc_AnnuitaetenDarlehen.Darlehensart getDarlehensart()
        {
            return darlehensart;
        }

        public void setZinssatzNominal(Decimal value)
        {
            Decimal oldValue = zinssatzNominal;
            zinssatzNominal = value;
            doDataChangedEvent(oldValue, zinssatzNominal);
        }

        public Decimal getZinssatzNominal()
        {
            return zinssatzNominal;
        }

        public void setZinssatzEffektiv(Decimal value)
        {
            Decimal oldValue = zinssatzEffektiv;
            zinssatzEffektiv = value;
            doDataChangedEvent(oldValue, zinssatzEffektiv);
        }

        public Decimal getZinssatzEffektiv()
        {
            return zinssatzEffektiv;
        }

        public void setFestschreibungZinsSatzJahre(int value)
        {
            int oldFestschreibungZinsSatzJahre = festschreibungZinsSatzJahre;
            festschreibungZinsSatzJahre = value;
            doDataChangedEvent(oldFestschreibungZinsSatzJahre, festschreibungZinsSatzJahre);
        }

        public int getFestschreibungZinsSatzJahre()
        {
            return festschreibungZinsSatzJahre;
        }

        public void setZinssatzNachFestschreibung(Decimal value)
        {
            Decimal oldValue = zinssatzNachFestschreibung;
            zinssatzNachFestschreibung = value;
            doDataChangedEvent(oldValue, zinssatzNachFestschreibung);
        }

        public Decimal getZinssatzNachFestschreibung()
        {
            return zinssatzNachFestschreibung;
        }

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
        /// The cache is refreshed first, so the returned plan matches the current inputs whenever
        /// the object is dirty or no result exists yet.
        /// </summary>
        public DarlehenOutput getDarlehensangabe()
        {
            cleanUp();
            return darlehensangaben;
        }

        protected override void cleanUp()
        {
            // Recomputes only when the object is dirty or no result has been cached.
            if (!isDirty() && darlehensangaben != null)
            {
                return;
            }
            // The dirty flag is cleared before the new plan is computed.
            setDirty(false);
            // The cast requires the customer's scenario to be a BRASANORSzenario. Any other type
            // throws InvalidCastException.
            BRASANORSzenario brasanorSzenario = (BRASANORSzenario) getKunde().getSzenario();
            Decimal grenzsteuerSatz;
            // The tax rate is either computed for today from the customer, or taken from the
            // overridden value in the income data.
            if (brasanorSzenario.getBRASANOREinkommensdaten().isGrenzsteuersatzHeuteBerechnen())
            {
                grenzsteuerSatz = SteuerUtil.getGrenzsteuersatzGesamtHeute(getKunde());
            }
            else
            {
                grenzsteuerSatz = brasanorSzenario.getBRASANOREinkommensdaten().getGrenzsteuersatzHeuteUeberschrieben();
            }
            // The plan starts at the calculation date. The loan sum, term and discount factor come
            // from the scenario's loan data. The fixed and follow-up rates, fixed years, payment
            // frequency and loan type come from this object. Only the nominal rate is passed as
            // the fixed rate.
            darlehensangaben = Calc_AnnuitaetenDarlehen.berechneAnnuitaetAlleJahre(AppContextProvider
                .getApplicationContext().getBerechnungsdatum(), brasanorSzenario.getDarlehensangaben().getDarlehensbetrag(), brasanorSzenario
                .getDarlehensangaben().getLaufzeit(), getZinssatzNominal(), getFestschreibungZinsSatzJahre(), getZinssatzNachFestschreibung(),
                grenzsteuerSatz, getZahlungsweise(), darlehensart, brasanorSzenario.getDarlehensangaben()
                .getAbdiskontierungsFaktor(), getKunde().getAktuellesProgramm().getUnterjaehrigeVerzinsungsart());
        }
    }
}
