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
        PrivateVersorgung,              //4

        // Further names, as the layer model on the wishes screen (Common_UI Schichtenmodell,
        // AnlagewuenscheMaske) uses them. Investment products have no layer of their own: like the
        // statutory pension they get a fixed rating there, so they share its unrated layer.
        basisRente = Basisrente,
        AnlagewuenscheBasisrente = Basisrente,
        betrieblicheAltersvorsorge = BetrieblicheAltersversorgung,
        AnlagewuenscheBetrieblicheAltersversorgung = BetrieblicheAltersversorgung,
        riesterRente = RiesterRente,
        AnlagewuenscheRiester = RiesterRente,
        privateRente = PrivateVersorgung,
        AnlagewuenschePrivateVorsorge = PrivateVersorgung,
        investment = GesetzlicheRente
    }
}
