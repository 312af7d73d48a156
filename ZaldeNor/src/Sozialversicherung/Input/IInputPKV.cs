/*
 * Extends IInputSV with KV and PV premiums, each plain and in a Zuschussfaehig variant beside the
 * isIstZuschussFaehig flag. It adds Rente and LAK, which IOutputPKV answers.
 */
using ZaldeNor.Sozialversicherung.Input.Base;

namespace ZaldeNor.Sozialversicherung.Input
{
    /// <summary>
    /// Interface für Eingabeparameter PKV
    /// </summary>
    public interface IInputPKV : IInputSV
    {  
        bool isIstZuschussFaehig();

        decimal getBeitragKVZuschussfaehig();

        decimal getBeitragPVZuschussfaehig();

        decimal getBeitragKV();

        decimal getBeitragPV();

        void setSVBrutto(decimal brutto);

        decimal getZusatzBeitrag();


        decimal getRente();

        decimal getLAK();


    }
}
