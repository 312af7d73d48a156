/*
 * Recording modes for additional costs; the default value is PAUSCHAL, not EMPTY.
 */
namespace Tool_Core.ELLEREL.Types {
    public enum ErfassungNebenkosten {
        PAUSCHAL, DETAILLIERT, WOHNFLAECHE, EMPTY
    }
}
