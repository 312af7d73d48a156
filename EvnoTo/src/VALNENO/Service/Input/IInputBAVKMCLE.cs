/*
 * Combines employee data with BU parameters, and adds the pension guarantee period and a
 * DateTimeJN mapping for the insurance start.
 */
using EvnoTo.Service.Input;
using EvraRia.Util;

namespace EvnoTo.VALNENO.Service.Input
{
    public interface IInputBAVKMCLE : Tool_Core.VALNENO.Model.Interfaces.IMitarbeiter, IParametersBU
    {
        int getRentengarantiezeit();

        DateTimeJN getValidVersicherungsbeginn(DateTimeJN dateTimeJN);
    }
}
