namespace Common_Print.Components.VorsorgeHaus
{
    /// <summary>
    /// Pension product types. The comments give each member's index, so the order must not change.
    /// </summary>
    public enum EnumVorsorgeprodukt
    {
        GesetzlicheRente,   //index 0
        Basisrente,         //1
        BetrieblicheAltersversorgung,   //2
        RiesterRente,                   //3
        PrivateVersorgung               //4
    }
}
