/*
 * Fixed integer codes per Gattung; UNKNOWN is 0, the enum's default value.
 */
namespace ZaldeNor.Tariffinder.Types {
    public enum Gattung {
        UNKNOWN = 0, KLASSISCH = 1, FONDSSPARPLAN = 2, BAUSPARVERTRAG = 3, FMB = 4, FOB = 5, FMB_BOLZ = 6, FMB_BZML = 7, KLASSISCH_BOLZ = 8
    }
}
