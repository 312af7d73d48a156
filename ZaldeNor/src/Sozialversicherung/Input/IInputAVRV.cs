/*
 * Declares IInputAVRV, the shared base of the AV and RV inputs, and the VersicherungsstatusAVRV
 * enum, whose three base values carry many alias names.
 */
using ZaldeNor.Sozialversicherung.Input.Base;

namespace ZaldeNor.Sozialversicherung.Input
{
    public interface IInputAVRV : IInputSV 
    {

        bool isIstRentner();
    }

    /// <summary>
    /// FREIWILLIG, PFLICHT and FREI are 0, 1 and 2, and each later name equals one of them. Aliases
    /// therefore compare equal, cannot both be case labels in one switch, and ToString may print
    /// any name of a value. A new name added without an initializer after the last line would get
    /// 3.
    /// </summary>
    public enum VersicherungsstatusAVRV
    {
        FREIWILLIG, PFLICHT, FREI,

        // Further names for the values above, as the callers use them.
        FREIWILLIG_VERSICHERT = FREIWILLIG,
        FREI_WAEHLBAR = FREIWILLIG,
        GE = PFLICHT,
        IST_PFLICHTVERSICHERT = PFLICHT,
        VOLL = PFLICHT,
        BEFREIT = FREI,
        ENTFREIT = FREI,
        FR = FREI,
        NICHT_VERSICHERT = FREI,

        // Names used by Tool_Core (BAVArbG, BAVGR2, BKV, VALNENO).
        FreiwilligGMBerechtigt = FREIWILLIG,
        ANGESTELLTER = PFLICHT,
        ARBEITNEHMERANTEIL = PFLICHT,
        BESCHAEFTIGUNG = PFLICHT,
        IST_INBAV = PFLICHT,
        MINIJOB = PFLICHT,
        SOZIALVERSICHERUNGSPFLICHTIG = PFLICHT,
        SVPflichtigeBeschaeftigung = PFLICHT,
        AnderenVersorgungssystem = FREI,
        KEINE_ZAHLUNG = FREI,
        RENTNER = FREI,
        SOZIALVERSICHERUNGSFREI = FREI
    }
}
