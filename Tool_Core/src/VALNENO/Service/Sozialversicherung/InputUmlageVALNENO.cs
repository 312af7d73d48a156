/*
 * Levy input for the employee and year whose three levy rates are all zero, with the remaining
 * input taken from InputSVBAVKM.
 */
namespace Tool_Core.VALNENO.Service.Sozialversicherung{using ZaldeNor.Sozialversicherung.Input;using Tool_Core.VALNENO.Model.Interfaces;using Tool_Core.VALNENO.Service;
public class InputUmlageVALNENO:InputSVBAVKM,IInputUmlage{
public InputUmlageVALNENO(IMitarbeiter mitarbeiter1, int year1, bool useDefaultBrutto):base(mitarbeiter1, year1, useDefaultBrutto){
}
public decimal getUmlagesatz_U1(){
return 0;
}
public decimal getUmlagesatz_U2(){
return 0;
}
public decimal getUmlagesatz_U3(){
return 0;
}
}
}
