using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.SzenarioDaten;
using EvnoTo.Model.Types.Enums;
using EvraRia.Util;

namespace EvnoTo.Model.SzenarioDaten
{
    /// <summary>
    /// Pension gap of the VALBEREL scenarios (ApplicationDefinition names it as the class of the
    /// pension gap): adds the kind of advice, the product line whose FENTATIA fund shares the
    /// required saving rate is quoted with, and the growth rate of the quotes.
    /// </summary>
    [Serializable]
    public class VersorgungsLueckeVALBEREL : Versorgungsluecke
    {
        private eBeratungsauswahl beratungsauswahl;
        private Produktlinie produktlinie = Produktlinie.PRODUKTLINIE2;
        private Wertentwicklung wertentwicklung = new Wertentwicklung();

        public void setBeratungsauswahl(eBeratungsauswahl value)
        {
            Enum oldValue = beratungsauswahl;
            beratungsauswahl = value;
            doDataChangedEvent(oldValue, beratungsauswahl);
        }

        public eBeratungsauswahl getBeratungsauswahl()
        {
            return beratungsauswahl;
        }

        public void setProduktlinie(Produktlinie value)
        {
            Enum oldValue = produktlinie;
            produktlinie = value;
            doDataChangedEvent(oldValue, produktlinie);
        }

        public Produktlinie getProduktlinie()
        {
            return produktlinie;
        }

        public void setWertentwicklung(Wertentwicklung value)
        {
            wertentwicklung = value;
        }

        public Wertentwicklung getWertentwicklung()
        {
            return wertentwicklung;
        }

        /// <summary>The start of a contract taken out on the calculation date.</summary>
        public DateTimeJN getVersicherungsbeginn()
        {
            return DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
        }

        /// <summary>FENTATIA fund share of the basic pension (GNR) on the product line.</summary>
        public decimal getFENTATIAAnteilGNR()
        {
            return getFENTATIAAnteil();
        }

        /// <summary>FENTATIA fund share of the private pension (GNP) on the product line.</summary>
        public decimal getFENTATIAAnteilGNP()
        {
            return getFENTATIAAnteil();
        }

        // The default shares ProduktlinienService gives both products on each line.
        private decimal getFENTATIAAnteil()
        {
            switch (produktlinie)
            {
                case Produktlinie.PRODUKTLINIE3: return 0.5m;
                case Produktlinie.PRODUKTLINIE4: return 0m;
                default: return 1m;
            }
        }

        public eBeratungsauswahl Beratungsauswahl
        {
            get { return getBeratungsauswahl(); }
            set { setBeratungsauswahl(value); }
        }

        public Produktlinie Produktlinie
        {
            get { return getProduktlinie(); }
            set { setProduktlinie(value); }
        }

        public Wertentwicklung Wertentwicklung
        {
            get { return getWertentwicklung(); }
            set { setWertentwicklung(value); }
        }
    }
}
