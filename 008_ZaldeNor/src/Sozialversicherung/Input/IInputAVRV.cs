using ZaldeNor.Sozialversicherung.Input.Base;

namespace ZaldeNor.Sozialversicherung.Input
{
    public interface IInputAVRV : IInputSV 
    {

        bool isIstRentner();
    }

    /// <summary>
    /// Shared by IInputAV and IInputRV, which each return it from getVersicherungsstatus.
    /// </summary>
    public enum VersicherungsstatusAVRV
    {
        FREIWILLIG, PFLICHT, FREI
    }
}
