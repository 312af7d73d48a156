/*
 * Gathers the monthly social insurance inputs for one person, selected by VIPA, of a customer in
 * one year. The constructor does all the work up front: it builds the yearly core parameters from
 * the year and preset increase rates, derives a monthly SV gross from the income module, and sums
 * three groups of supply-path incomes into monthly amounts. The getters then return these cached
 * values or pass through to the core parameters and the customer, so later changes to the
 * customer's data are not seen. Only the SV gross can be replaced afterwards, through setSVBrutto.
 */
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using Common_Core.Module;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.UserConfig;
using ZaldeNor.Sozialversicherung.Input.Base;

namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
    public class InputSV : IInputSV
    {

        /// <summary>
        /// Answers the BBG and reference-size lookups; it is built once for the year, so getBBGGKV,
        /// getBBGGRV and getBezugsgroesseAVRV all use the same parameters.
        /// </summary>
        private readonly KernparameterSVUtil kernparameterSVUtil;
        private readonly Kunde kunde;
        /// <summary>
        /// The three sums below are monthly amounts fixed in the constructor; their getters never
        /// recompute them.
        /// </summary>
        private readonly decimal summeBVBP;
        private readonly decimal summeLAK;
        private readonly decimal summeRente;
        private readonly VIPA vipa;
        private readonly int year;
        /// <summary>
        /// Not readonly: it starts as the derived monthly gross and can be overwritten by
        /// setSVBrutto.
        /// </summary>
        private decimal svBrutto;

        /**
	     * Konstruktor für InputSV
	     * <p>
	     * Setzt das Brutto-Einkommen auf das Brutto-Einkommen der AN im Modul
	     * ModulEinkommen
	     * 
	     * @param kunde1 Kunde-Objekt
	     * @param year1 Jahr für die Berechnung
	     **/
        public InputSV(Kunde kunde1, VIPA vipa1, int year1, decimal bavBeitragUKDZ_AG)
        {
            kunde = kunde1;
            vipa = vipa1;
            year = year1;
            // The three increase rates come from the defaults for new customers in the user
            // configuration, not from this customer's own data.
            kernparameterSVUtil = new KernparameterSVUtil(year, UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // The annual SV-liable gross from the income module, computed with the bAV
            // contribution argument, is made monthly by dividing by 12; the person's other SV
            // gross payments are added as they are, and the whole is rounded once. Example: 36,000
            // a year and 150 other gives 3,000 + 150 = 3,150.
            svBrutto = MathUtilsJN.roundDefault(ModulEinkommen.getSozialversicherungspflichtigesBrutto(kunde, vipa, year, bavBeitragUKDZ_AG) / new decimal(12) + kunde.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuegeSV());
            // These calls read kunde, vipa and year through the getters, so they must stay after
            // the three assignments above.
            summeBVBP = getSummeBVBP();
            summeLAK = getSummeLAK();
            summeRente = getSummeRente();
        }

        /**
         * Getter SV-Brutto
         * 
         * @return SV-Brutto
         **/
        public decimal getSVBrutto()
        {
            return svBrutto;
        }

        /**
         * Gibt an, ob der Kunde ein Azubi ist
         * 
         * @return true wenn die Berufsgruppe des Kunden {@link Berufsgruppe.AZUBI} ist
         * @see IInputSV#isIstAzubi()
         */
        public bool isIstAzubi()
        {
            return (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.AZUBI);
        }

        /**
         * Getter BG-Eigenschaft.
         * <p>
         * Greift auf die BG-Eigenschaft des Kunden zurück
         * 
         * @return BG
         * @see IInputSV#getBundesland()
         **/
        public Bundesland? getBundesland()
        {
            return getKunde().getBundesland();
        }

        /**
         * Getter BBGGKV
         * 
         * @return BBGGKV
         * @see IInputSV#getBBGGKV()
         **/
        public decimal getBBGGKV()
        {
            return kernparameterSVUtil.getBBGGKV();
        }

        /**
         * Getter BezugsgroesseAVRV
         * 
         * @return Bezugsgröße AVRV
         * @see IInputSV#getBezugsgroesseAVRV()
         **/
        public decimal getBezugsgroesseAVRV()
        {
            return kernparameterSVUtil.getBezugsgroesseAVRV(getBundesland());
        }

        /**
         * Getter BBGGRV
         * 
         * @return BBGGRV
         * @see IInputSV#getBBGGRV()
         **/
        public decimal getBBGGRV()
        {
            return kernparameterSVUtil.getBBGGRV(getBundesland());
        }

        /**
         * Getter VIPA
         * 
         * @return VIPA
         * @see IInputSV#getVipa()
         **/
        public VIPA getVipa()
        {
            return vipa;
        }

        /**
         * Getter Kunde
         * 
         * @return Kunde
         * @see IInputSV#getKunde()
         **/
        public Kunde getKunde()
        {
            return kunde;
        }

        /**
         * Getter year
         * 
         * @return year
         * @see IInputSV#getYear()
         **/
        public int getYear()
        {
            return year;
        }

        /// <summary>
        /// Replaces the derived monthly gross; getSVBrutto returns whatever was set last.
        /// </summary>
        public void setSVBrutto(decimal brutto)
        {
            this.svBrutto = brutto;
        }

        /**
         * Getter LAK
         * 
         * @return LAK
         * @see IInputSV#getLAK()
         **/
        public decimal getLAK()
        {
            return summeLAK;
        }

        /**
         * Getter Rente
         * 
         * @return Rente
         * @see IInputSV#getRente()
         **/
        public decimal getRente()
        {
            return summeRente;
        }

        /**
         * Getter BVBP
         * 
         * @return BVBP
         * @see IInputSV#getBVBP()
         **/
        public decimal getBVBP()
        {
            return summeBVBP;
        }

        /**
         * Getter Summe Privat-Entnahme-LAK
         * 
         * @return Summe Privat-Entnahme-LAK
         **/
        private decimal getSummeLAK()
        {
            // Monthly sum over every income of every PRIVAT_FREIWILLIG supply path of the person;
            // with no paths or no incomes it stays 0.
            decimal summe = new decimal(0);
            IListJN<VersorgungswegBestand> lisVw = getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.PRIVAT_FREIWILLIG, getVipa());
            foreach (VersorgungswegBestand vw in lisVw)
            {
                IListJN<Einkommen> lisEinkommen = vw.getListVersorgungswegAlsEinkommen();
                foreach (Einkommen e in lisEinkommen)
                {
                    // Each income's annual amount for the year is rounded, divided by 12 and
                    // rounded again before it is added, so the total can differ from rounding one
                    // overall sum. Example: an annual 1,200 adds 100.
                    summe += MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(e.getBetragJahrI(getYear()))/12);
                }
            }
            return summe;
        }

        /**
         * Getter Summe Privat-Entnahme-Rente
         * 
         * @return Summe Privat-Entnahme-Rente
         **/
        private decimal getSummeRente()
        {
            decimal summe = new decimal(0);
            // Same per-income monthly rounding as getSummeLAK, but over paths of type
            // ENTNAHME_PRIVATVERMOEGEN.
            IListJN<VersorgungswegBestand> lisVw = getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.ENTNAHME_PRIVATVERMOEGEN, getVipa());
            foreach (VersorgungswegBestand vw in lisVw)
            {
                IListJN<Einkommen> lisEinkommen = vw.getListVersorgungswegAlsEinkommen();
                foreach (Einkommen e in lisEinkommen)
                {
                    summe += MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(e.getBetragJahrI(getYear())) / 12);
                }
            }

            return summe;
        }

        /**
         * Getter Summe Betriebsvermögensentnahme BVBP
         * 
         * @return Summe BVBP
         **/
        private decimal getSummeBVBP()
        {
            // Collects two path types, business-asset and real-estate withdrawal, so one
            // list-taking lookup returns the paths of both; each income is then rounded monthly as
            // in getSummeLAK.
            IListJN<VersorgungswegType> lis = new ListJN<VersorgungswegType>();
            lis.add(VersorgungswegType.ENTNAHME_BETRIEBSVERMOEGEN);
            lis.add(VersorgungswegType.ENTNAHME_GRUNDVERMOGEN);
            decimal summe = new decimal(0);
            IListJN<VersorgungswegBestand> lisVw = getKunde().getVersorgungssituation().getVersorgungsweg(lis, getVipa());
            foreach (VersorgungswegBestand vw in lisVw)
            {
                IListJN<Einkommen> lisEinkommen = vw.getListVersorgungswegAlsEinkommen();
                foreach (Einkommen e in lisEinkommen)
                {
                    summe += MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(e.getBetragJahrI(getYear())) / 12);
                }
            }
            return summe;
        }
    }
}
