/*
 * Heating types; an unset field defaults to OELHEIZUNG, the first.
 */
namespace Tool_Core.ELLEREL.Types {
    public enum Heizungstyp {
        OELHEIZUNG, GASZEIZUNG, STROMHEIZUNG, HOLZHEIZUNG
    }
}
