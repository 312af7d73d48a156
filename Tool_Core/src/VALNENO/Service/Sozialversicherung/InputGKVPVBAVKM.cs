/*
 * Answers the calculation's questions about statutory health and care insurance for one employee
 * and year, mostly with fixed values: a compulsorily insured employee with a prescribed
 * contribution and sick-pay entitlement, and zero for every other income kind. Only the care
 * surcharge, the additional contribution rate and the reference figure come from employee data or
 * user configuration.
 */
namespace Tool_Core.VALNENO.Service.Sozialversicherung{using ZaldeNor.Sozialversicherung.Input;using ZaldeNor.Sozialversicherung.Input.Base;using Common_Base_Calc.Types.Enums;using Common_Core.UserConfig;using Tool_Core.VALNENO.Model.Interfaces;using Tool_Core.VALNENO.Service;
public class InputGKVPVBAVKM:InputSVBAVKM,IInputGKVPV{
public InputGKVPVBAVKM(IMitarbeiter mitarbeiter1, int year1, bool useDefaultBrutto):base(mitarbeiter1, year1, useDefaultBrutto){
}
public VersicherungsstatusGKVPV getVersicherungsstatus(){
return VersicherungsstatusGKVPV.PFLICHTVERSICHERT;
}
public bool isIstBeitragsvorgabe(){
return true;
}
/// <summary>
/// Virtual so that the health and care subclasses can override it; the base method and both
/// overrides return zero.
/// </summary>
public virtual decimal getBeitragVorgegeben(){
return 0;
}
public Berufsgruppe?getBerufsgruppe(){
return Berufsgruppe.ARBEITNEHMER;
}
public bool isIstExistenzgruender(){
return false;
}
public bool isIstAnspruchKrankengeld(){
return true;
}
public bool isIstBerechnungTatsaechlicherBeitrag(){
return false;
}
public decimal getArbeitseinkommen(){
return 0;
}
public decimal getRente(){
return 0;
}
public decimal getRenteAusland(){
return 0;
}
public decimal getLAK(){
return 0;
}
public decimal getVBEZ(){
// Sum of the two pension parts, so the total stays zero while both parts return zero.
return getVBEZ_OhneBAV()+getVBEZ_NurBAV();
}
public decimal getVBEZ_OhneBAV(){
return 0;
}
public decimal getVBEZ_NurBAV(){
return 0;
}
public decimal getSonstige(){
return 0;
}
public bool isPflegezuschlag(){
return getMitarbeiter().getLohndaten().isPflegezuschlag();
}
public decimal getZusatzBeitrag(){
return getMitarbeiter().getZusatzBeitragGKV();
}
public decimal getBezugsgroesseGKVPV(){
// Builds the core-parameter helper for the year from three increase rates in the new-customer
// defaults, which are fetched again on each call.
KernparameterSVUtil util=new KernparameterSVUtil(getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
return util.getBezugsgroesseKVPV(getBundesland());
}
public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente){
return false;
}
}
}
