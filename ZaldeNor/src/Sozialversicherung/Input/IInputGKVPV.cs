/*
 * Inputs for GKV and PV contributions, split into income sources: Arbeitseinkommen, Rente,
 * RenteAusland, LAK, three VBEZ variants and Sonstige. IOutputGKVPV answers most of these sources
 * with one setBeitrag member each.
 */
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Sozialversicherung.Input.Base;

namespace ZaldeNor.Sozialversicherung.Input
{
    /// <summary>
    /// Inputparameter für GKVPV
    /// </summary>
    public interface IInputGKVPV : IInputSV
    {

        bool isIstAnspruchKrankengeld();

        VersicherungsstatusGKVPV getVersicherungsstatus();

        bool isIstBeitragsvorgabe();

        decimal getBeitragVorgegeben();

        Berufsgruppe? getBerufsgruppe();

        bool isIstExistenzgruender();

        bool isIstBerechnungTatsaechlicherBeitrag();

        decimal getArbeitseinkommen();

        decimal getRente();

        decimal getRenteAusland();

        decimal getLAK();

        decimal getVBEZ();

        decimal getVBEZ_OhneBAV();

        decimal getVBEZ_NurBAV();

        decimal getSonstige();

        void setSVBrutto(decimal brutto);

        bool isPflegezuschlag();

        decimal getZusatzBeitrag();


        decimal getBezugsgroesseGKVPV();

        /// <summary>
        /// Takes the amount to test as an argument, so the answer depends on the caller's value,
        /// not only on the stored inputs.
        /// </summary>
        bool isEinnahmenUnterhalbBezugsgroesse(decimal rente);


    }
}
