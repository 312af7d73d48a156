/*
 * Care-insurance input that reuses the statutory health and care answers of InputGKVPVBAVKM and
 * reports a prescribed contribution of zero.
 */
namespace Tool_Core.VALNENO.Service.Sozialversicherung{using Tool_Core.VALNENO.Model.Interfaces;using Tool_Core.VALNENO.Service;
public class InputPVBAVKM:InputGKVPVBAVKM{
public InputPVBAVKM(IMitarbeiter mitarbeiter1, int year1, bool useDefaultBrutto):base(mitarbeiter1, year1, useDefaultBrutto){
}
public override decimal getBeitragVorgegeben(){
return 0;
}
}
}
