/*
 * Statutory health-insurance input that takes every answer from InputGKVPVBAVKM and again reports
 * a prescribed contribution of zero.
 */
namespace Tool_Core.VALNENO.Service.Sozialversicherung{using Tool_Core.VALNENO.Model.Interfaces;using Tool_Core.VALNENO.Service;
public class InputGKVBAVKM:InputGKVPVBAVKM{
public InputGKVBAVKM(IMitarbeiter mitarbeiter1, int year1, bool useDefaultBrutto):base(mitarbeiter1, year1, useDefaultBrutto){
}
public override decimal getBeitragVorgegeben(){
return 0;
}
}
}
