/*
 * Kinds of other provision expenses; Sonstiger is the default value.
 */
namespace Tool_Core.WELDEBEX.Model.SzenarioDaten {
    public enum SonstigerVorsorgeAufwandType {
        Sonstiger,
        AV,
        LV
    }
}
