using ZaldeNor.Types.Calc.Interfaces;
using Common_Base_Calc.Types.Enums;




namespace ZaldeNor.Types.Calc
{
    /// <summary>
    /// Klasse für die Steuergrössen.
    /// Hier werden nur spezifische Eingabedaten definiert!
    /// </summary>
    public class RechnerInput : IInput
    {
        /// <summary>
        /// The year defaults to 0 until setJahr is called.
        /// </summary>
        private int jahr;

        public int getJahr()
        {
            return this.jahr;
        }

        public void setJahr(int value)
        {
            this.jahr = value;
        }   

    }
}
