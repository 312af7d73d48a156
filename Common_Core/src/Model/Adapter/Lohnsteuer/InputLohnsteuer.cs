using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Module;
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Finance;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Sozialversicherung.Input.Base;

namespace Common_Core.Model.Adapter.Lohnsteuer
{
    /// <summary>
    /// Lohnsteuer input for one person on a calculation date. Amounts are scaled per period: yearly
    /// customer values are divided by faktor, and monthly limits are multiplied by faktorInvert.
    /// </summary>
    public class InputLohnsteuer : ILohnsteuerInput
    {

        private readonly DateTimeJN berechnungsdatum;
        private readonly Kunde kunde;
        private readonly bool useDefaultBrutto;
        private readonly VIPA vipa;
        private readonly Zahlungsweise zahlungsweise;
        private decimal absetzbarerBeitragKPV;
        private decimal bruttoeinkommen;
        /// <summary>
        /// For yearly payment, annual values are divided by 1 here and the monthly limit is scaled
        /// by 12. For monthly payment, the constructor swaps these values.
        /// </summary>
        int faktor = 1;
        int faktorInvert = 12;

        /**
	 * Konstruktor für InputLohnsteuer
	 *
	 * @param zahlungsweise1 Zahlungsweise (jährlich/monatlich)
	 * @param kunde1         Kunde-Objekt
	 * @param berechnungsdatum1 Berechnungsdatum
	 **/
        public InputLohnsteuer(Kunde kunde1, VIPA vipa1, DateTimeJN berechnungsdatum1, Zahlungsweise zahlungsweise1, bool useDefaultBrutto1)
        {
            kunde = kunde1;
            vipa = vipa1;
            berechnungsdatum = berechnungsdatum1;
            zahlungsweise = zahlungsweise1;
            useDefaultBrutto = useDefaultBrutto1;

            if (zahlungsweise.Equals(Zahlungsweise.MONATLICH))
            {
                faktor = 12;
                faktorInvert = 1;
            }
        }

        /**
         * Getter Geburtsdatum
         *
         * @return Geburtsdatum
         * @see ILohnsteuerInput#getGeburtsdatum()
         **/
        public DateTimeJN getGeburtsdatum()
        {
            return kunde.getPerson(vipa).getGeburtsdatum();
        }

        /**
         * Getter Berechnungsdatum
         *
         * @return Berechnungsdatum
         * @see ILohnsteuerInput#getBerechnungsDatum()
         **/
        public DateTimeJN getBerechnungsDatum()
        {
            return berechnungsdatum;
        }

        /**
         * Getter Faktor-F
         *
         * @return F
         * @see ILohnsteuerInput#getFaktorF()
         **/
        public decimal getFaktorF()
        {
            return kunde.getFaktorF();
        }

        /**
         * Getter LStKl
         *
         * @return LStKl
         * @see ILohnsteuerInput#getLohnsteuerklasse()
         **/
        public Lohnsteuerklasse getLohnsteuerklasse()
        {
            return kunde.getPerson(vipa).getLohnsteuerklasse();
        }

        /**
         * @return ZKF
         * @see ILohnsteuerInput#getLohnsteuerfreibetrag()
         **/
        public decimal getLohnsteuerfreibetrag()
        {
            // For monthly payment the stored yearly allowance is divided by 12. For example, 1,200 becomes
            // 100.
            return kunde.getPerson(vipa).getLohnsteuerfreibetrag() / faktor;
        }

        /**
         * Getter Zahlungsweise
         *
         * @return Zahlungsweise
         * @see ILohnsteuerInput#getZahlungsweise()
         **/
        public Zahlungsweise getZahlungsweise()
        {
            return zahlungsweise;
        }

        /**
         * @return ZKHINZUR
         * @see ILohnsteuerInput#getLohnsteuerhinzurechnungsbetrag()
         **/
        public decimal getLohnsteuerhinzurechnungsbetrag()
        {
            return kunde.getPerson(vipa).getLohnsteuerhinzurechnungsbetrag() / faktor;
        }

        /**
         * Getter KRV
         *
         * @return KRV
         * @see ILohnsteuerInput#getKRV()
         **/
        public int getKRV()
        {
            // For 2009 the value is decided only by occupation group. Self-employed gives 1, civil
            // servant gives 2, and everyone else gives 0.
            if (berechnungsdatum.getYear() == 2009) {
                var berufsgruppe = kunde.getPerson(vipa).getBerufsgruppe();
                switch (berufsgruppe)
                {
                    case Berufsgruppe.SELBSTAENDIG:
                        return 1;
                    case Berufsgruppe.BEAMTER:
                        return 2;
                    default:
                        return 0;
                }
            }
            if (kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.ARBEITNEHMER || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.MITHELFENDE_FAMILIENANGEHOERIGE)
            {
                if (kunde.getPerson(vipa).getPflichtversorgung() == Pflichtversorgung.KOMPLETT)
                {
                    // The monthly mini-job limit is multiplied by faktorInvert so that it compares
                    // with gross on the same basis. A gross at or below this limit returns 2.
                    if (getBruttoeinkommen() <= KernparameterSV.getKernparameter(getBerechnungsDatum().getYear()).getMinijobgrenze() * faktorInvert) {
                        return 2;
                    }
                    // Fully insured employees are 1 in the new federal states and 0 elsewhere.
                    return CommonUtils.isNeuesBundesland(kunde.getBundesland()) ? 1 : 0;
                }
            }
            // Any coverage other than partial or voluntary returns 2. This covers people who are
            // not employees, and employees who are not fully insured.
            if (kunde.getPerson(vipa).getPflichtversorgung() != Pflichtversorgung.TEILWEISE && kunde.getPerson(vipa).getPflichtversorgung() != Pflichtversorgung.FREIWILLIG)
            {
                return 2;
            }
            return CommonUtils.isNeuesBundesland(kunde.getBundesland()) ? 1 : 0;
        }

        /**
         * Setter PKPV
         *
         * @param absetzbarerBeitragKPV1 Krankenversicherung
         **/
        public void setPKPV(decimal absetzbarerBeitragKPV1)
        {
            absetzbarerBeitragKPV = absetzbarerBeitragKPV1;
        }

        /**
         * Getter PKPV
         *
         * @return Krankenkassenart
         * @see ILohnsteuerInput#getPKPV()
         **/
        public decimal getPKPV()
        {
            // A deductible health insurance premium is passed on only for privately insured
            // persons. Everyone else gets 0.
            if (kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung().Equals(Krankenversicherung.PRIVAT))
            {
                return absetzbarerBeitragKPV;
            }

            return 0;
        }

        /**
         * Getter PKV
         *
         * @return Krankenversicherung
         * @see ILohnsteuerInput#getPKV()
         **/
        public int getPKV()
        {
            if (kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung().Equals(Krankenversicherung.KEINE))
                return 0;
            // Statutory cover (KEINE: no private insurance) gave 0 above. Of the privately
            // insured, self-employed, civil servants and managing directors give 1, all others 2.
            return (kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTAENDIG || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.BEAMTER || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.GF_VORSTAND) ? 1 : 2;
        }

        /**
         * Getter BG-Eigenschaft
         *
         * @return BG
         * @see ILohnsteuerInput#getBundesland()
         **/
        public Bundesland? getBundesland()
        {
            return kunde.getBundesland();
        }

        /**
         * @return True, wenn der Kunde kirchenstpflichtig ist
         * @see ILohnsteuerInput#isKirchensteuerpflichtig()
         **/
        public bool isKirchensteuerpflichtig()
        {
            return kunde.getPerson(vipa).isKirchensteuerpflichtig();
        }

        /**
         * Setter Bruttoeinkommen
         *
         * @param bruttoeinkommen1 Bruttoeinkommen
         **/
        public void setBruttoeinkommen(decimal bruttoeinkommen1)
        {
            bruttoeinkommen = bruttoeinkommen1;
        }

        /**
         * Getter Brutto
         *
         * @return Brutto-Einkommen
         * @see ILohnsteuerInput#getBruttoeinkommen()
         **/
        public decimal getBruttoeinkommen()
        {
            if (useDefaultBrutto) {
                // With the default, gross is derived from the customer on every call and the value
                // from setBruttoeinkommen is ignored.
                return ModulEinkommen.getLohnsteuerflichtigesBrutto(kunde, vipa, berechnungsdatum.getYear()) / faktor;
            }
            else
            {
                return bruttoeinkommen;
            }
        }

        /**
         * Getter K
         *
         * @return Kinderfreibetraege
         * @see ILohnsteuerInput#getZahlKinderfreibetraege()
         **/
        public decimal getZahlKinderfreibetraege()
        {
            // Tax classes V1 and V2 never receive child allowances here.
            if (kunde.getPerson(vipa).getLohnsteuerklasse() != Lohnsteuerklasse.V1
                && kunde.getPerson(vipa).getLohnsteuerklasse() != Lohnsteuerklasse.V2)
            {
                return kunde.getSummeKinderFreibetraege(vipa);
            }
            else
            {
                return 0;
            }
        }

        /**
         * @return Pflegeversicherung Zuschlag ja/nein
         * @see ILohnsteuerInput#getPVZ()
         **/
        public int getPVZ()
        {
            // The care insurance surcharge is set for people without children who are older than
            // 23 by year difference.
            if (!kunde.isHatKinder() && getAlter() > 23)
                return 1;
            return 0;
        }

        /**
         * @return Zusatzbeitragssatz GKV
         * @see ILohnsteuerInput#getZusatzbeitragssatzGKV()
         **/
        public decimal getZusatzbeitragssatzGKV()
        {
            return kunde.getPerson(vipa).getSozialversicherungsdaten().getZusatzBeitragGKV();
        }

        /**
         * Getter Alter
         *
         * @return Alter
         **/
        private int getAlter()
        {
            // Age is by calendar year only, so the birthday is ignored. Someone born in December
            // 2000 counts as 20 for all of 2020.
            return berechnungsdatum.getYear() - kunde.getPerson(vipa).getGeburtsdatum().getYear();
        }
    }
}
