/*
 * Inputs for Basistarif and KV/PV contributions. Unlike the sibling inputs, it does not extend
 * IInputSV. setBeitragKV, setBeitragPV and setZuschussPKV let the calculation overwrite three of
 * its own values.
 */
namespace ZaldeNor.Sozialversicherung.Input
{
    public interface IInputBasisKV
    {

        bool isIstPrivat();

        bool isIstBasistarifBekannt();

        bool isIstAnspruchKrankengeld();

        decimal getBasisTarifVorgegeben();

        decimal getBeitragKV();

        decimal getBeitragKVGesamt();

        decimal getBeitragPV();

        decimal getSatzAbsetzbarerBeitrag();

        void setBeitragKV(decimal beitragKV);

        void setBeitragPV(decimal beitragPV);

        decimal getZuschussPKV();

        void setZuschussPKV(decimal p0);

        bool isPV100();
    }
}
