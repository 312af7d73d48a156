/*
 * Extends IInputSV with setSVBrutto and three Umlage rates, which IOutputUmlage answers with three
 * setters.
 */
using ZaldeNor.Sozialversicherung.Input.Base;


namespace ZaldeNor.Sozialversicherung.Input
{
    public interface IInputUmlage :  IInputSV
    {
   
        void setSVBrutto(decimal brutto);

        decimal getUmlagesatz_U1();

        decimal getUmlagesatz_U2();

        decimal getUmlagesatz_U3();

    }
}
