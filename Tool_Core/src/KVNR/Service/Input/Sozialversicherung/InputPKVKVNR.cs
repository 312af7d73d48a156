/*
 * Supplies private health and care insurance contributions for one person and year, as monthly
 * amounts taken from yearly KVNR figures of the insured person and, optionally, the partner. Each
 * public sum adds the per-person helper results, and null data for a person contributes zero, so
 * passing null for the partner keeps the totals to the insured person alone. The subsidy-relevant
 * sums use only the insured person's data, switching to a second data set when a flag in the
 * current data asks for it. From the death year on every contribution is zero.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using EvraRia.Util;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Types.Enums;

namespace Tool_Core.KVNR.Service.Input.Sozialversicherung

{
    public class InputPKVKVNR : InputSV, IInputPKV
    {

        /// <summary>
        /// Together with the option flag, decides whether child premiums count toward the person's
        /// contributions.
        /// </summary>
        private readonly Kinderauswahl kinderauswahl;
        private readonly bool kinderoption;

        // KVNRDaten des Versicherten
        private readonly KVNRDaten kvnrDatenVI;

        // KVNRDaten des Partners
        private readonly KVNRDaten kvnrDatenPA;

        /// <summary>
        /// Data used instead of the current data for the subsidy-relevant sums when the current
        /// data's flag is set; it may be null, which then yields zero.
        /// </summary>
        private readonly KVNRDaten kvnrDatenVIindex0;

        private readonly KVNRDaten kvnrDatenPAindex0;


        public InputPKVKVNR(Kunde kunde1, VIPA vipa1, int year1, KVNRDaten kvnrDatenVI, KVNRDaten kvnrDatenPA, bool kinderoption1, Kinderauswahl kinderauswahl1, decimal bavBeitragUKDZ_AG, KVNRDaten kvnrDatenVIindex0, KVNRDaten kvnrDatenPAindex0) : base(
            kunde1, vipa1, year1, bavBeitragUKDZ_AG)
        {
            this.kvnrDatenVI = kvnrDatenVI;
            this.kvnrDatenPA = kvnrDatenPA;

            this.kinderoption = kinderoption1;
            kinderauswahl = kinderauswahl1;

            this.kvnrDatenVIindex0 = kvnrDatenVIindex0;
            this.kvnrDatenPAindex0 = kvnrDatenPAindex0;
        }

        public decimal getAllgemeinerSatz() => KernparameterSV.getKernparameter(getYear()).getBeitragssatzGKV();

        public decimal getBeitragKV()
        {
            if (getYear() < (getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear()))
            {
                return getBeitragKV(kvnrDatenVI) + getBeitragKV(kvnrDatenPA);
            }
            return 0m;
        }

        private decimal getBeitragKV(KVNRDaten kvnrDaten)
        {
            if (kvnrDaten != null && getYear() < (getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear()))
            {
                // Every component is divided by 12 and rounded on its own, so the total can differ
                // by cents from rounding the yearly sum once.
                decimal retVal = MathUtilsJN.roundDefault(kvnrDaten.getBeitragPrivateKV() / 12);
                retVal += MathUtilsJN.roundDefault(kvnrDaten.getBeitragsentlastungstarif() / 12);
                // Child premiums count unless the child option is on and the children are assigned
                // somewhere other than PKV.
                if (!kinderoption || kinderoption && kinderauswahl == Kinderauswahl.PKV)
                {
                    retVal += MathUtilsJN.roundDefault(kvnrDaten.getBeitragPrivateKVKinder() / 12);
                }
                // Daily-allowance premiums count only in years before the retirement start year.
                if (getYear() < getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
                {
                    retVal += MathUtilsJN.roundDefault(kvnrDaten.getBeitragTagegelder() / 12);
                }
                return retVal;
            }
            return 0m;
        }

        public decimal getBeitragPV() => getBeitragPV(kvnrDatenVI) + getBeitragPV(kvnrDatenPA);

        private decimal getBeitragPV(KVNRDaten kvnrDaten)
        {
            if (kvnrDaten != null && getYear() < (getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear()))
            {
                decimal retVal = MathUtilsJN.roundDefault(kvnrDaten.getBeitragPrivatePV() / 12);
                if (!kinderoption || kinderoption && kinderauswahl == Kinderauswahl.PKV)
                {
                    retVal += MathUtilsJN.roundDefault(kvnrDaten.getBeitragPrivatePVKinder() / 12);
                }
                return retVal;
            }
            return 0m;
        }

        /// <summary>
        /// Read from the insured person's data only, which must not be null here.
        /// </summary>
        public decimal getZusatzBeitrag() => kvnrDatenVI.getZusatzBeitragGKV();

        /// <summary>
        /// True only for the four listed occupation groups of this person.
        /// </summary>
        public bool isIstZuschussFaehig() => getKunde().getPerson(getVipa()).getBerufsgruppe() ==
                                               Berufsgruppe.Empfaenger_Arbeitslosengeld_II_oder_andere_staatliche_Transferleistungen_25942
                                               || getKunde().getPerson(getVipa()).getBerufsgruppe() ==
                                               Berufsgruppe.Rentner_in_Altersrente_vor_Vollendung_des_64_Lebensjahres_25946
                                               || getKunde().getPerson(getVipa()).getBerufsgruppe() ==
                                               Berufsgruppe.Student
                                               || getKunde().getPerson(getVipa()).getBerufsgruppe() ==
                                               Berufsgruppe.Rentenartiger_Altersgeldempfaenger_der_vorlaeufigen_Sozialen_Sicherungssystems;

        /// <summary>
        /// Only the insured person's contribution; the partner's data is never included here.
        /// </summary>
        public decimal getBeitragKVZuschussfaehig()
        {
            if (kvnrDatenVI.getUseKVAktuelleSituationFuerAGZuschuss())
            {
                return getBeitragKV(kvnrDatenVIindex0);
            }
            return getBeitragKV(kvnrDatenVI);
        }

        public decimal getBeitragPVZuschussfaehig()
        {
            if (kvnrDatenVI.getUseKVAktuelleSituationFuerAGZuschuss())
            {
                return getBeitragPV(kvnrDatenVIindex0);

            }
            return getBeitragPV(kvnrDatenVI);
        }
    }
}
