/*
 * Holds the person's basic planning data. It stores retirement-start age in three separate forms
 * and life expectancy with a changed flag. It also holds years of schooling above age 17, a dirty
 * flag and a retirement-start-changed flag.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IGrunddaten
    {
        /// <summary>
        /// Three separate integers are kept for the retirement-start age: the plain one, the
        /// Anzeige one and the VALBEREL one. The interface does not link them, so setting one
        /// leaves the others as they were.
        /// </summary>
        void setRentenbeginnAlter(System.Int32 value);

        System.Int32 getRentenbeginnAlter();

        void setAnzahlSchulHochschuljahreUeber17(System.Int32 value);

        System.Int32 getAnzahlSchulHochschuljahreUeber17();

        /// <summary>
        /// Life expectancy comes with its own changed flag. A caller that overwrites the value must
        /// also set the flag if the change should be visible.
        /// </summary>
        void setLebenserwartung(System.Int32 value);

        System.Int32 getLebenserwartung();

        void setLebenserwartungGeaendert(System.Boolean value);

        System.Boolean isLebenserwartungGeaendert();

        void setRentenbeginnAlterAnzeige(System.Int32 value);

        System.Int32 getRentenbeginnAlterAnzeige();

        void setRentenbeginnAlterVALBEREL(System.Int32 value);

        System.Int32 getRentenbeginnAlterVALBEREL();

        void init();

        /// <summary>
        /// isDirty and isRentenbeginnGeaendert are plain stored flags. The interface does not say
        /// when they are reset.
        /// </summary>
        void setDirty(System.Boolean value);

        System.Boolean isDirty();

        System.Boolean isRentenbeginnGeaendert();

        void setRentenbeginnGeaendert(System.Boolean value);
    }
}
