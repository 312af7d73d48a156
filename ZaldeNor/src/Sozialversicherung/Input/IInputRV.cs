/*
 * Extends IInputAVRV with RV specifics. getPflichtversorgung is nullable, and isIstBeitragsvorgabe
 * pairs with getBeitragVorgegeben, as in IInputGKVPV.
 */
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Sozialversicherung.Input.Base;

namespace ZaldeNor.Sozialversicherung.Input
{
    public interface IInputRV : IInputAVRV
    {

        VersicherungsstatusAVRV getVersicherungsstatus();

        Pflichtversorgung? getPflichtversorgung();

        bool isIstArbeitnehmer();

        bool isIstRegelbeitrag();

        decimal getBeitragVorgegeben();

        bool isIstBeitragsvorgabe();

        void setSVBrutto(decimal brutto);

        bool isIstAufstockung();


    }
}
