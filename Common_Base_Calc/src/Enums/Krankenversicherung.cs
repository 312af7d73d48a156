namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// Statutory or private health insurance.
    /// </summary>
    public enum Krankenversicherung
    {
        GESETZLICH = 0,
        PRIVAT = 1,
        HALTER_PKV = 2,
        nicht_gesetzlich_versichert = 3,
        HAUPTBERUFLICH_EV = 4,

        // Further names for the values above, as the callers and saved files use them.
        G = GESETZLICH,
        GKV = GESETZLICH,
        Gesetzlich = GESETZLICH,
        KEINE = GESETZLICH,
        KV = GESETZLICH,
        gKV = GESETZLICH,
        gesetzlich = GESETZLICH,
        GKVPrivat = PRIVAT,
        PKV = PRIVAT,
        PRIVATVERSICHERT = PRIVAT,
        Privat = PRIVAT,
        privat = PRIVAT
    }
}
