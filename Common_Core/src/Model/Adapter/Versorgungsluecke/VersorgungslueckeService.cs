/*
 * Runs the retirement-gap calculator once, inside the constructor. The calculator receives the
 * input and an empty output object and fills it, and getOutputVersorgungsluecke returns that
 * object.
 */
using ZaldeNor.Versorgungsluecke.Output;
using ZaldeNor.Versorgungsluecke.Rechner;
using ZaldeNor.Versorgungsluecke.Input;

namespace Common_Core.Model.Adapter.Versorgungsluecke
{
  public class VersorgungslueckeService
  {
    private readonly IInputVersorgungsluecke inputVersorgungsluecke;
    private readonly IOutputVersorgungsluecke outputVersorgungsluecke;

    public VersorgungslueckeService(IInputVersorgungsluecke inputVersorgungsluecke)
    {
      this.inputVersorgungsluecke = inputVersorgungsluecke;
      outputVersorgungsluecke = new OutputVersorgungsluecke();
      calculate();
    }

    public IOutputVersorgungsluecke getOutputVersorgungsluecke()
    {
      return outputVersorgungsluecke;
    }

    private void calculate()
    {
      // The output object is handed to the calculator, which writes its results into it.
      CalculatorVersorgungsluecke calc = new CalculatorVersorgungsluecke(inputVersorgungsluecke, outputVersorgungsluecke);
      calc.calculate();
    }

  }
}
