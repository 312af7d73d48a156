/*
 * Two-value enum. AKADEMIKER is 0, so it equals default(Bildungsabschluss).
 */
namespace ZaldeNor.GRV.Types
{
    public enum Bildungsabschluss
    {
        AKADEMIKER, KEINAKADEMIKER
    }
}
