/*
 * Stores one year's values for a BAV calculation as plain fields, each read and written through a
 * get/set pair with no checks or derived values. Only the year is given to the constructor, and
 * every decimal starts at zero until its setter runs, so an unset amount cannot be told apart from
 * a real zero. Instances are collected per person in the list that Personen.getBAVInput returns.
 */
using Common_Base_Calc.Types.Finance;

namespace ZaldeNor.Calc_Base_Versorgungswege.Input.Types
{
    // Variablendeklarationen
    public class BAVInput
    {
        /// <summary>
        /// The year this record belongs to. It is the only field the constructor fills, and setJahr
        /// can change it later, so a record does not keep its construction year.
        /// </summary>
        private int jahr;
        private decimal arbeitgeberfoerderung;
        private decimal sparleistungMaximalFoerderbar;
        private decimal produktbeitrag;
        private decimal sozialversicherungsersparnis;
        private decimal sparleistungSteuerabzugsfaehig;
        private decimal steuererspanis;
        /// <summary>
        /// Amounts are stored exactly as passed in. No setter caps, rounds or relates them to each
        /// other, so entgeltumwandlung may exceed hoechstbeitrag without any error.
        /// </summary>
        private decimal entgeltumwandlung;
        private decimal prozentualerArbeitgeberZuschuss;
        private decimal hoechstbeitrag;
        private decimal agBeitragSVErsparnis;

        // Initialisierungskonstruktor
        public BAVInput(int jahr1)
        {
            this.jahr = jahr1;
        }

        // set- & get-Methoden
        public void setJahr(int p0)
        {
            jahr = p0;
        }

        public int getJahr()
        {
            return jahr;
        }

        public void setArbeitgeberfoerderung(decimal p0)
        {
            arbeitgeberfoerderung = p0;
        }

        public decimal getArbeitgeberfoerderung()
        {
            return arbeitgeberfoerderung;
        }

        public void setSparleistungMaximalFoerderbar(decimal p0)
        {
            sparleistungMaximalFoerderbar = p0;
        }

        public decimal getSparleistungMaximalFoerderbar()
        {
            return sparleistungMaximalFoerderbar;
        }

        public void setProduktbeitrag(decimal p0)
        {
            produktbeitrag = p0;
        }

        public decimal getProduktbeitrag()
        {
            return produktbeitrag;
        }

        public void setSozialversicherungsersparnis(decimal p0)
        {
            sozialversicherungsersparnis = p0;
        }

        public decimal getSozialversicherungsersparnis()
        {
            return sozialversicherungsersparnis;
        }

        public void setSparleistungSteuerabzugsfaehig(decimal p0)
        {
            sparleistungSteuerabzugsfaehig = p0;
        }

        public decimal getSparleistungSteuerabzugsfaehig()
        {
            return sparleistungSteuerabzugsfaehig;
        }

        public void setSteuererspanis(decimal p0)
        {
            steuererspanis = p0;
        }

        public decimal getSteuererspanis()
        {
            return steuererspanis;
        }

        public void setEntgeltumwandlung(decimal p0)
        {
            entgeltumwandlung = p0;
        }

        public decimal getEntgeltumwandlung()
        {
            return entgeltumwandlung;
        }

        public void setProzentualerArbeitgeberZuschuss(decimal p0)
        {
            prozentualerArbeitgeberZuschuss = p0;
        }

        public decimal getProzentualerArbeitgeberZuschuss()
        {
            return prozentualerArbeitgeberZuschuss;
        }

        public void setHoechstbeitrag(decimal p0)
        {
            hoechstbeitrag = p0;
        }

        public decimal getHoechstbeitrag()
        {
            return hoechstbeitrag;
        }

        /// <summary>
        /// Same pattern as the other setters: the value is kept as given, including negative
        /// amounts.
        /// </summary>
        public void setAGBeitragSVErsparnis(decimal p)
        {
            agBeitragSVErsparnis = p;
        }

        public decimal getAGBeitragSVErsparnis()
        {
            return agBeitragSVErsparnis;
        }
    }
}
