/*
 * Holds a single tax flag for whether the Vorwegabzug may be reduced.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface ISteuerdaten
    {
        void setKuerzungVorwegabzugGGF(System.Boolean value);

        System.Boolean isKuerzungVorwegabzugGGF();
    }
}
