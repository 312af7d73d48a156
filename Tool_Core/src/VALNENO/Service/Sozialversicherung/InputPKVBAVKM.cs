/*
 * Provides private health-insurance input by splitting the employee's total private premium into a
 * health share and a care share, using the ratio of the statutory rates for the year.
 */
namespace Tool_Core.VALNENO.Service.Sozialversicherung{using ZaldeNor.Sozialversicherung.Input;using ZaldeNor.Sozialversicherung.Input.Base;using EvraRia.Util;using Tool_Core.VALNENO.Model.Interfaces;using Tool_Core.VALNENO.Service;
public class InputPKVBAVKM:InputSVBAVKM,IInputPKV{
public InputPKVBAVKM(IMitarbeiter mitarbeiter1, int year1, bool useDefaultBrutto):base(mitarbeiter1, year1, useDefaultBrutto){
}
public bool isIstZuschussFaehig(){
return false;
}
public decimal getBeitragKV(){
IKernparameterSV kernparameterSV=KernparameterSV.getKernparameter(getYear());
decimal beitragssatzKV=kernparameterSV.getBeitragssatzGKV()+kernparameterSV.getZusatzBeitragGKV()+kernparameterSV.getBeitragssatzPV();
decimal beitragssatzKV_getrennt=kernparameterSV.getBeitragssatzGKV()+kernparameterSV.getZusatzBeitragGKV();
// Health portion of the combined rate, rounded to four places; for example, rates of 14.6, 1.3 and
// 3.05 give 15.9 / 18.95 = 0.8391.
decimal anteil_KV=MathUtilsJN.round(beitragssatzKV_getrennt/beitragssatzKV,4);
decimal beitragPKV=getMitarbeiter().getBeitragPKV();
// Premium times the share, rounded to whole units; for example, 500 × 0.8391 = 419.55, which
// rounds to 420.
return MathUtilsJN.round(beitragPKV*anteil_KV,0);
}
public decimal getBeitragPV(){
decimal beitragPKV=getMitarbeiter().getBeitragPKV();
// The care share is the remainder, so the two shares always add up to the premium.
return beitragPKV-getBeitragKV();
}
public bool isIstRentner(){
return false;
}
public decimal getZusatzBeitrag(){
return getMitarbeiter().getZusatzBeitragGKV();
}
public decimal getRente(){
return 0;
}
public decimal getLAK(){
return 0;
}
public decimal getBeitragKVZuschussfaehig(){
return getBeitragKV();
}
public decimal getBeitragPVZuschussfaehig(){
return getBeitragPV();
}
}
}
