namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Which phase of the home-ownership pension analysis is shown.
    /// </summary>
    public enum AuswahlDetailAnalysenWRR
    {
        AnsparphaseWohnRiester = 0,
        DarlehensphaseWohnRiester = 1,
        Besteuerungsphase = 2,
        ANSPARPHASE = 3,
        AUSZAHLUNGSPHASE = 4,
        DARLEHENSPHASE = 5
    }
}
