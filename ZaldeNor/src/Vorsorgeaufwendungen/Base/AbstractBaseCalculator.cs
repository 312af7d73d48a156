using System;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Vorsorgeaufwendungen.Base {
    /// <summary>
    ///   Eine Programmier-Base-Klasse bietet einen Weg, mit OOP-Vererbungskonzepten-Code für andere Klassen bereitzustellen, um Bildung tatsächlich redundanten Code für jede Klasse zu verhindern. Die base class definiert und implementiert den Code; Die abgeleitete Klasse (child class) kann den Code der Basisklasse überschreiben oder einfach in der aktuellen Form verwenden.
    /// </summary>
    /// <typeparam name="T"> Typ der eingehenden Input-Klasse</typeparam>
    public abstract class AbstractBaseCalculator<T> where T : IInputVorsorgeaufwendungenBase {

        /// <summary>
        /// Klasse mit Input-Parameter für Vorsorgeaufwendungen.
        ///</summary>
        protected readonly T input;

        /// <summary>
        /// Konstruktor für die Abstrakte Basisklasse. Diese kann nicht von außen instanziiert werden. 
        /// </summary>
        /// <param name="input">der Input für die Vorsorgeaufwendung mit seinen inputWerten.</param>
        protected AbstractBaseCalculator(T input) {
            this.input = input;
        }

        /// <summary>
        /// Berechnet die restliche für Altersvorsorgeaufwendungen zu verwendende Beträge.
        /// </summary>
        /// <param name="maximalSummeAltersvorsorgeaufwendungen">
        /// Die maximalen abziehbaren Altersvorsorgeaufwendungen.
        /// </param>
        /// <returns>
        /// Der Betrag der noch für die Altersvorsorgeaufwendungen zur Verfügung steht.
        /// </returns>
        protected Decimal calculateVerbleibenderHoechstbeitragAltersvorsorgeaufwendungen(decimal maximalSummeAltersvorsorgeaufwendungen) {
            // The ceiling doubles for married couples and is then reduced by the given sum; the
            // result can be negative.
            Decimal verbleibenderHoechstbeitragAltersvorsorgeaufwendungen = input.getMaximalbeitragAltersvorsorgeaufwendungen();

            if (input.isVerheiratet()) {
                verbleibenderHoechstbeitragAltersvorsorgeaufwendungen *= 2;
            }
            verbleibenderHoechstbeitragAltersvorsorgeaufwendungen -= maximalSummeAltersvorsorgeaufwendungen;

            return verbleibenderHoechstbeitragAltersvorsorgeaufwendungen;
        }
    }


}
