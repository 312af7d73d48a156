/*
 * Gathers the pension insurance inputs for one person and year. The status comes from the
 * Berufsgruppe and, depending on the group, the retirement check, SV gross pay or the
 * Pflichtversorgung value. The prescribed contribution is the entered annual Versorgungswerk
 * contribution, converted to a monthly figure.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Module;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Core.Model.Kundendaten;
namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
    public class InputRVBAVGR : InputAVRVBAVGR, ZaldeNor.Sozialversicherung.Input.IInputRV
    {
        public InputRVBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto)
            : base(kunde1, vipa1, year1, useDefaultBrutto)
        {
            
        }

        /// <summary>
        /// A null Berufsgruppe, Rentner and any group without a case fall through to
        /// FreiwilligGMBerechtigt at the end.
        /// </summary>
        public VersicherungsstatusAVRV getVersicherungsstatus()
        {
            switch (getKunde().getPerson(getVipa()).getBerufsgruppe())
            {
                case Berufsgruppe.ArbeitnehmerSV:
                case Berufsgruppe.GewerblicheWirtschaft:
                case Berufsgruppe.OeffentlicherDienstOhneVersorgung:
                    // isIstRentner comes from the base class. A retired employee with SV gross pay
                    // stays compulsorily insured, and one without pay becomes voluntary.
                    if (isIstRentner())
                    {
                        if (getSVBrutto() > 0)
                        {
                            return VersicherungsstatusAVRV.SVPflichtigeBeschaeftigung;
                        }
                        else
                        {
                            return VersicherungsstatusAVRV.FreiwilligGMBerechtigt;
                        }
                    }
                   return VersicherungsstatusAVRV.SVPflichtigeBeschaeftigung;

                case Berufsgruppe.Arbeitnehmer:
                case Berufsgruppe.Hochschullehrer:                
                    // These three Pflichtversorgung values mean another pension system. Ja, null
                    // and any other value give the voluntary status.
                    if (getKunde().getPerson(getVipa()).getPflichtversorgung() == Pflichtversorgung.JaKeineKasseInfo ||
                        getKunde().getPerson(getVipa()).getPflichtversorgung() == Pflichtversorgung.Nein ||
                        getKunde().getPerson(getVipa()).getPflichtversorgung() == Pflichtversorgung.NeinKeineKasseInfo
                        )
                        {
                            return VersicherungsstatusAVRV.AnderenVersorgungssystem;
                        }
                    return VersicherungsstatusAVRV.FreiwilligGMBerechtigt;
                case Berufsgruppe.BerufsstaendischeVersorgungOhneVersorgung:
                case Berufsgruppe.OeffentlichRechtlicheVersorgung:
                    return VersicherungsstatusAVRV.FreiwilligGMBerechtigt;
                case Berufsgruppe.BerufsstaendischeVersorgungMitVersorgung:
                    // Any value other than Ja, null included, means compulsory SV employment for
                    // this group.
                    if (getKunde().getPerson(getVipa()).getPflichtversorgung() != Pflichtversorgung.Ja)
                    {
                        return VersicherungsstatusAVRV.SVPflichtigeBeschaeftigung;
                    }
                    return VersicherungsstatusAVRV.FreiwilligGMBerechtigt;
            }

            return VersicherungsstatusAVRV.FreiwilligGMBerechtigt;
        }

        public Pflichtversorgung? getPflichtversorgung()
        {
            return getKunde().getPerson(getVipa()).getPflichtversorgung();
        }

        /// <summary>
        /// True only for these three groups. OeffentlicherDienstOhneVersorgung is not in the list
        /// and gives false.
        /// </summary>
        public bool isIstArbeitnehmer()
        {
            if (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.GewerblicheWirtschaft ||
                getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.ArbeitnehmerSV ||
                getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.BerufsstaendischeVersorgungMitVersorgung
                )
            {
                return true;
            }
            return false;
        }

        public bool isIstRegelbeitrag()
        {
            return false;
        }

        /// <summary>
        /// Monatsbetrag!
        /// </summary>
        /// <returns></returns>
        public decimal getBeitragVorgegeben()
        {
            // Annual Versorgungswerk contribution divided without rounding, e.g. 1,000 becomes
            // 83.33… per month.
            return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getBeitragVersorgungswerk()/12;
        }

        public bool isIstBeitragsvorgabe()
        {
            return true;
        }

        public bool isIstAufstockung()
        {
            // Returns false for Gewerbliche Wirtschaft with Pflichtversorgung Ja and gross pay at
            // or below the Minijobgrenze.
            if(getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.GewerblicheWirtschaft 
                && getKunde().getPerson(getVipa()).getPflichtversorgung() == Pflichtversorgung.Ja
                && getSVBrutto()<= KernparameterSV.getKernparameter(getYear()).getMinijobgrenze())
            {
                return false;
            }

            // Taken together, the method returns true only when Pflichtversorgung is
            // NeinKeineKasseInfo, whatever the Berufsgruppe or pay.
            if (getKunde().getPerson(getVipa()).getPflichtversorgung() == Pflichtversorgung.NeinKeineKasseInfo)
            {
                return true;
            }
            return false;
        }
    }
}
