/*
 * Read-only Tariffinder inputs: Versicherungsweg, Anlegertyp, the Eigenheim flag and time, four
 * decimal weightings, Rententyp and a BOLZ flag. Candidate tariffs arrive as a System.Data
 * DataSet, with the count given by a separate getAnzahlTarife.
 */
using Common_Base_Calc.Types.Enums;
using System.Data;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace ZaldeNor.Tariffinder.Input
{
    /// <summary>
    /// Interface fuer die Eingabeparameter für den Tariffinder
    /// </summary>
    public interface IInputTarifFinder
    {

        TF_Versicherungsweg getVersicherungsweg();

        TF_Anlegertyp getAnlegertyp();

        bool isErwerbEigenheim();

        int getZeitErwerbEigenheim();

        decimal getGewichtungFlexibilitaet();

        decimal getGewichtungSicherheit();

        decimal getGewichtungTransparenz();

        decimal getGewichtungBruttorendite();

        DataSet getTarife();

        int getAnzahlTarife();


        Rententyp getRentenArt();

        bool isBerechneBOLZ();

    }
}
