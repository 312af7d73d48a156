/*
 * Pension-insurance input for an employee counted as a regular worker, with a prescribed
 * contribution of zero, no standard contribution and no top-up.
 */
namespace Tool_Core.VALNENO.Service.Sozialversicherung{using ZaldeNor.Sozialversicherung.Input;using ZaldeNor.Sozialversicherung.Input.Base;using Common_Base_Calc.Types.Enums;using Tool_Core.VALNENO.Model.Interfaces;using Tool_Core.VALNENO.Service;
public class InputRVBAVKM:InputAVRVBAVKM,IInputRV{
public InputRVBAVKM(IMitarbeiter mitarbeiter1, int year1, bool useDefaultBrutto):base(mitarbeiter1, year1, useDefaultBrutto){
}
public VersicherungsstatusAVRV getVersicherungsstatus(){
// A pensioner is liable only with a positive social-insurance gross and exempt otherwise; anyone
// who is not a pensioner is always liable.
return isIstRentner()?(getSVBrutto()>0?VersicherungsstatusAVRV.SOZIALVERSICHERUNGSPFLICHTIG:VersicherungsstatusAVRV.SOZIALVERSICHERUNGSFREI):VersicherungsstatusAVRV.SOZIALVERSICHERUNGSPFLICHTIG;
}
public Pflichtversorgung?getPflichtversorgung(){
return getMitarbeiter().getPflichtversorgung();
}
public bool isIstArbeitnehmer(){
return true;
}
public bool isIstRegelbeitrag(){
return false;
}
public decimal getBeitragVorgegeben(){
return 0;
}
public bool isIstBeitragsvorgabe(){
return true;
}
public bool isIstAufstockung(){
return false;
}
}
}
