using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Biometrie.Input
{
    /// <summary>
    /// Inputs for the disability and survivor calculation: statutory pensions, net earned income,
    /// existing cover and the chosen need per area.
    /// </summary>
    public interface IInputBiometrie
    {
        decimal getTeilweiseErwerbsminderungsrente();

        decimal getVolleErwerbsminderungsrente();

        decimal getRentenhoeheWitwenrente();

        decimal getRentenhoeheHalbwaisenrente();

        decimal getNettoArbeitseinkommen();

        decimal getBestehendeAbsicherungBU();

        decimal getBestehendeAbsicherungEU();

        decimal getBestehendeAbsicherungGrundfaehigkeit();

        VorgabeAbsicherungsbedarf getBUVorgabeAbsicherungsbedarf();

        /// <summary>
        /// Fraction of net earned income, for example 0.6 for 60%.
        /// </summary>
        decimal getBuBedarfProzent();

        decimal getBuBedarf();

        VorgabeAbsicherungsbedarf getHibliVorgabeAbsicherungsbedarf();

        decimal getHibliBedarfProzent();

        decimal getHibliBedarf();

        /// <summary>
        /// Number of years the survivors' gap is to be covered.
        /// </summary>
        decimal getHibliZeitraumDeckungLuecke();

        decimal getHibliKredit();

        decimal getHibliBestehendeAbsicherung();
    }
}
