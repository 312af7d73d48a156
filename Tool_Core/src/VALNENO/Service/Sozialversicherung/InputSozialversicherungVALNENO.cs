/*
 * Bundles every per-branch social-insurance input for one employee and year, creating each branch
 * object once in the constructor and handing out those same instances through the getters.
 * setSVBrutto forwards a gross amount to each branch except the basic health-insurance input. The
 * health-insurance status is read from the employee on every call.
 */
namespace Tool_Core.VALNENO.Service.Sozialversicherung{using ZaldeNor.Sozialversicherung.Input;using Common_Base_Calc.Types.Enums;using Common_Core.Model.Adapter.Sozialversicherung.Input;using Tool_Core.VALNENO.Model.Interfaces;using Tool_Core.BKV.Service.Sozialversicherung;
public class InputSozialversicherungVALNENO:IInputSozialversicherung{
private readonly IMitarbeiter mitarbeiter;
private readonly IInputSVAllgemein inputSVAllgemein;
private readonly IInputAV inputAV;
private readonly IInputRV inputRV;
private readonly IInputGKVPV inputPV;
private readonly IInputGKVPV inputGKV;
private readonly IInputPKV inputPKV;
private readonly IInputBasisKV inputBasisKV;
private readonly IInputUmlage inputUmlage;
private readonly int year;
/// <summary>
/// Not readonly, though only the constructor assigns it, and it points at the same object as
/// inputPKV.
/// </summary>
private IInputPKV inputPKV_MitPartner;
public InputSozialversicherungVALNENO(IMitarbeiter mitarbeiter1, int year1, bool useDefaultBrutto){
mitarbeiter=mitarbeiter1;
year=year1;
inputSVAllgemein=new InputSVAllgemeinVALNENO(mitarbeiter, year, useDefaultBrutto);
inputAV=new InputAVBAVKM(mitarbeiter, year, useDefaultBrutto);
inputRV=new InputRVBAVKM(mitarbeiter, year, useDefaultBrutto);
inputPV=new InputPVBAVKM(mitarbeiter, year, useDefaultBrutto);
inputGKV=new InputGKVBAVKM(mitarbeiter, year, useDefaultBrutto);
// Both PKV fields share one instance, so the partner variant gives the same answers as the plain
// one.
this.inputPKV_MitPartner=this.inputPKV=new InputPKVBAVKM(mitarbeiter, year, useDefaultBrutto);
// The basic health-insurance input takes no useDefaultBrutto flag, and setSVBrutto does not pass
// it the gross amount.
inputBasisKV=new InputBasisKVBAVKM(mitarbeiter, year);
inputUmlage=new InputUmlageVALNENO(mitarbeiter, year, useDefaultBrutto);
}
public IInputSVAllgemein getInputSVAllgemein(){
return inputSVAllgemein;
}
public IInputBasisKV getInputBasisKV(){
return inputBasisKV;
}
public IInputAV getInputAV(){
return inputAV;
}
public IInputRV getInputRV(){
return inputRV;
}
public IInputGKVPV getInputGKV(){
return inputGKV;
}
public IInputGKVPV getInputPV(){
return inputPV;
}
public IInputPKV getInputPKV(){
return inputPKV;
}
public IInputPKV getInputPKV_MitPartner(){
return inputPKV_MitPartner;
}
public IInputUmlage getInputUmlage(){
return inputUmlage;
}
public void setSVBrutto(decimal brutto){
inputSVAllgemein.setSVBrutto(brutto);
inputAV.setSVBrutto(brutto);
inputRV.setSVBrutto(brutto);
inputGKV.setSVBrutto(brutto);
inputPV.setSVBrutto(brutto);
inputPKV.setSVBrutto(brutto);
inputUmlage.setSVBrutto(brutto);
}
public Krankenversicherung getStatusKrankenversicherung(){
return mitarbeiter.getKrankenversicherung();
}
public int getYear(){
return year;
}
}
}
