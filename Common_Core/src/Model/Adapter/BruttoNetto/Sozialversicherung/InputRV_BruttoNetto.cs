/*
 * Derives pension insurance status and related flags for a gross-to-net calculation. It uses the
 * occupational group, the chosen compulsory-insurance option and, in some branches, the gross and
 * pensioner flag from the base class. Employee-type groups are compulsory unless they are
 * pensioners without positive gross. Minijobbers depend on the exemption choice and then on gross,
 * and self-employed are exempt for three choices. The contribution getters give fixed answers: no
 * standard contribution, a preset contribution of zero, and a preset that always applies.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
    public class InputRV_BruttoNetto : InputAVRV_BruttoNetto, IInputRV
    {
        private readonly Berufsgruppe berufsgruppe;
        private readonly Pflichtversorgung pflichtversorgung;

        public InputRV_BruttoNetto(int year, Berufsgruppe berufsgruppe, Bundesland? bundesland, Pflichtversorgung pflichtversorgung) : base(year, berufsgruppe, bundesland)
        {
            this.berufsgruppe = berufsgruppe;
            this.pflichtversorgung = pflichtversorgung;
        }

        public VersicherungsstatusAVRV getVersicherungsstatus()
        {
            switch (berufsgruppe)
            {
                case Berufsgruppe.ARBEITNEHMER_VOLLZEIT:
                case Berufsgruppe.ARBEITNEHMER_TEILZEIT:
                case Berufsgruppe.ANGESTELLTER: case Berufsgruppe.ARBEITER: case Berufsgruppe.Angestellter_oeffentlicherDienst: case Berufsgruppe.Manuell_taetig: case Berufsgruppe.Nicht_manuell_taetig: case Berufsgruppe.Temporaerarbeitnehmer:
                case Berufsgruppe.EMPFAENGER_VORRUHESTANDSGELD:
                    // A pensioner in an employee group is compulsory only with positive gross, so
                    // a gross of zero gives voluntary; a non-pensioner is compulsory whatever the
                    // gross.
                    if (isIstRentner())
                    {
                        if (getSVBrutto() > 0)
                            return VersicherungsstatusAVRV.IST_PFLICHTVERSICHERT;
                        else
                            return VersicherungsstatusAVRV.FREIWILLIG_VERSICHERT;
                    }
                    return VersicherungsstatusAVRV.IST_PFLICHTVERSICHERT;
                case Berufsgruppe.EMPFAENGER_MINIJOB:
                    // For minijobbers only the exempt choice maps to exempt; the check runs before
                    // the gross test, so an exempt minijobber stays exempt even with a positive
                    // gross.
                    if (pflichtversorgung == Pflichtversorgung.IST_BEFREIT)
                        return VersicherungsstatusAVRV.BEFREIT;
                    if (getSVBrutto() > 0)
                    { return VersicherungsstatusAVRV.IST_PFLICHTVERSICHERT; }
                    else
                    { return VersicherungsstatusAVRV.FREIWILLIG_VERSICHERT; }

                case Berufsgruppe.SELBSTAENDIGER:
                    // Exempt for IST_BEFREIT and both NICHT_BEFREIT_RV choices; any other choice,
                    // including IST_PFLICHTVERSICHERT, leads to voluntary.
                    if (pflichtversorgung == Pflichtversorgung.IST_BEFREIT
                        || pflichtversorgung == Pflichtversorgung.NICHT_BEFREIT_RV
                        || pflichtversorgung == Pflichtversorgung.NICHT_BEFREIT_RV_WAHLABRECHNUNG)
                        return VersicherungsstatusAVRV.BEFREIT;
                    
                    return VersicherungsstatusAVRV.FREIWILLIG_VERSICHERT;

                case Berufsgruppe.SCHUELER_STUDENT:
                case Berufsgruppe.BEZIEHER_SONSTIGER_EINKUENFTE:
                    return VersicherungsstatusAVRV.FREIWILLIG_VERSICHERT;
                case Berufsgruppe.EMPFAENGER_ELTERNGELD:
                    // IST_PFLICHTVERSICHERT yields compulsory; any other value yields voluntary.
                    if (pflichtversorgung == Pflichtversorgung.IST_PFLICHTVERSICHERT)
                        return VersicherungsstatusAVRV.IST_PFLICHTVERSICHERT;
                    return VersicherungsstatusAVRV.FREIWILLIG_VERSICHERT;

                // Groups not listed, such as EMPFAENGER_UEBERGANGSGELD, end here as voluntary.
                default:
                    return VersicherungsstatusAVRV.FREIWILLIG_VERSICHERT;
            }

        }

        public Pflichtversorgung? getPflichtversorgung()
        {
            return pflichtversorgung;
        }

        /// <summary>
        /// This grouping differs from the status above: parental-benefit recipients count as
        /// employees, and a minijobber counts only with positive gross, whatever the exemption
        /// choice.
        /// </summary>
        public bool isIstArbeitnehmer()
        {
            switch (berufsgruppe)
            {
                case Berufsgruppe.ARBEITNEHMER_VOLLZEIT:
                case Berufsgruppe.ARBEITNEHMER_TEILZEIT:
                case Berufsgruppe.ANGESTELLTER: case Berufsgruppe.ARBEITER: case Berufsgruppe.Angestellter_oeffentlicherDienst: case Berufsgruppe.Manuell_taetig: case Berufsgruppe.Nicht_manuell_taetig: case Berufsgruppe.Temporaerarbeitnehmer:
                case Berufsgruppe.EMPFAENGER_ELTERNGELD:
                case Berufsgruppe.EMPFAENGER_VORRUHESTANDSGELD:
                    return true;
                case Berufsgruppe.EMPFAENGER_MINIJOB:
                    if (getSVBrutto() > 0)
                        return true;
                    return false;
                case Berufsgruppe.SCHUELER_STUDENT:
                case Berufsgruppe.SELBSTAENDIGER:
                case Berufsgruppe.BEZIEHER_SONSTIGER_EINKUENFTE:
                    return false;
                
                default:
                    return false;
            }
        }

        public bool isIstRegelbeitrag()
        {
            return false;
        }

        public decimal getBeitragVorgegeben()
        {
            return 0;
        }

        public bool isIstBeitragsvorgabe()
        {
            return true;
        }
        /// <summary>
        /// Gives true only for the NICHT_BEFREIT_RV_WAHLABRECHNUNG choice. A full-time employee
        /// marked compulsory with gross at or below the year's minijob limit is answered false
        /// before that test.
        /// </summary>
        public bool isIstAufstockung()
        {
            if (berufsgruppe == Berufsgruppe.ARBEITNEHMER_VOLLZEIT && pflichtversorgung == Pflichtversorgung.IST_PFLICHTVERSICHERT && getSVBrutto() <= KernparameterSV.getKernparameter(getYear()).getMinijobgrenze())
            {
                return false;
            }


            if (pflichtversorgung == Pflichtversorgung.NICHT_BEFREIT_RV_WAHLABRECHNUNG)
                return true;


            return false;
        }
    }
}
