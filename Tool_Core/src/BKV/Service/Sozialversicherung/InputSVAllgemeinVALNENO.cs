/*
 * Supplies the general social-insurance input for one employee and year, adding nothing to what
 * InputSVBAVKM already provides.
 */
namespace Tool_Core.BKV.Service.Sozialversicherung{using ZaldeNor.Sozialversicherung.Input;using Tool_Core.VALNENO.Model.Interfaces;using Tool_Core.VALNENO.Service.Sozialversicherung;
public class InputSVAllgemeinVALNENO:InputSVBAVKM,IInputSVAllgemein{
public InputSVAllgemeinVALNENO(IMitarbeiter mitarbeiter1, int year1, bool useDefaultBrutto):base(mitarbeiter1, year1, useDefaultBrutto){
}
}
}
