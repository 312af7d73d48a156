/*
 * Result container for the life-expectancy step. It declares nine getters followed by their nine
 * setters, with the NormalesRentenbeginnAlter pair added last. It holds both an age and a
 * DateTimeJN for Rentenbeginn, a statistical and a default statistical Lebenserwartung, a
 * TodesDatum, and a UnisexTodesDatum beside an int UnisexAnpassungsMonateGrundsaetzlich.
 */
using EvraRia.Util;

namespace ZaldeNor.Lebenserwartung.Output
{
    /// <summary>
    /// Outputparameter Lebenserwartung
    /// </summary>
    public interface IOutputLebenserwartung
    {

        int getAlterFruehestMoeglicherRenteneintrittGRV();

        int getAnspardauer();

        int getDefaultStatistischeLebenserwartung();

        int getRentenbeginnAlter();

        DateTimeJN getRentenbeginnDatum();

        int getStatistischeLebenserwartung();

        DateTimeJN getTodesDatum();

        int getUnisexAnpassungsMonateGrundsaetzlich();

        DateTimeJN getUnisexTodesDatum();

        void setAlterFruehestMoeglicherRenteneintrittGRV(int value);

        void setAnspardauer(int value);

        void setDefaultStatistischeLebenserwartung(int value);

        void setRentenbeginnAlter(int value);

        void setRentenbeginnDatum(DateTimeJN value);

        void setStatistischeLebenserwartung(int value);

        void setTodesDatum(DateTimeJN value);

        void setUnisexAnpassungsMonateGrundsaetzlich(int unisexAnpassungsMonateGrundsaetzlich1);

        void setUnisexTodesDatum(DateTimeJN value);

        /// <summary>
        /// Kept apart from RentenbeginnAlter, so the two values can differ.
        /// </summary>
        void setNormalesRentenbeginnAlter(int value);

        int getNormalesRentenbeginnAlter();
    }
}
