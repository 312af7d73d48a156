/*
 * Holds life-expectancy and pension-start results as plain fields behind matching get and set
 * pairs. The getters return whatever the last setter stored, and no setter computes, checks or
 * derives anything. int fields read as 0 and DateTimeJN fields as null until their setter has run.
 * Each value has its own setter and none of them updates another field, so a producer must call
 * every relevant setter before consumers read the getters.
 */
using EvraRia.Util;

namespace ZaldeNor.Lebenserwartung.Output
{

    public class OutputLebenserwartung : IOutputLebenserwartung
    {
        private int alterFruehestMoeglicherRenteneintrittGRV;
        private int anspardauer;
        private int defaultStatistischeLebenserwartung;
        private int rentenbeginnAlter;
        /// <summary>
        /// Holds the reference passed in, so a later change to that same DateTimeJN object is seen
        /// through the getter.
        /// </summary>
        private DateTimeJN rentenbeginnDatum;
        private int statistischeLebenserwartung;
        private DateTimeJN todesDatum;
        private int unisexAnpassungsMonateGrundsaetzlich;
        private DateTimeJN unisexTodesDatum;
        /// <summary>
        /// Kept apart from rentenbeginnAlter; setting one never changes the other.
        /// </summary>
        private int normalesRentenbeginnAlter;

        public int getAlterFruehestMoeglicherRenteneintrittGRV()
        {
            return alterFruehestMoeglicherRenteneintrittGRV;
        }

        public int getAnspardauer()
        {
            return anspardauer;
        }

        public int getDefaultStatistischeLebenserwartung()
        {
            return defaultStatistischeLebenserwartung;
        }

        public int getRentenbeginnAlter()
        {
            return rentenbeginnAlter;
        }

        public DateTimeJN getRentenbeginnDatum()
        {
            return rentenbeginnDatum;
        }

        public int getStatistischeLebenserwartung()
        {
            return statistischeLebenserwartung;
        }

        public DateTimeJN getTodesDatum()
        {
            return todesDatum;
        }

        public int getUnisexAnpassungsMonateGrundsaetzlich()
        {
            return unisexAnpassungsMonateGrundsaetzlich;
        }

        public DateTimeJN getUnisexTodesDatum()
        {
            return unisexTodesDatum;
        }

        public void setAlterFruehestMoeglicherRenteneintrittGRV(int value)
        {
            alterFruehestMoeglicherRenteneintrittGRV = value;
        }

        public void setAnspardauer(int value)
        {
            anspardauer = value;
        }

        public void setDefaultStatistischeLebenserwartung(int value)
        {
            defaultStatistischeLebenserwartung = value;
        }

        public void setRentenbeginnAlter(int value)
        {
            rentenbeginnAlter = value;
        }

        public void setRentenbeginnDatum(DateTimeJN value)
        {
            rentenbeginnDatum = value;
        }

        public void setStatistischeLebenserwartung(int value)
        {
            statistischeLebenserwartung = value;
        }

        public void setTodesDatum(DateTimeJN value)
        {
            todesDatum = value;
        }

        /// <summary>
        /// Stores the argument unchanged, like the other setters, despite the different parameter
        /// name.
        /// </summary>
        public void setUnisexAnpassungsMonateGrundsaetzlich(int unisexAnpassungsMonateGrundsaetzlich1)
        {
            unisexAnpassungsMonateGrundsaetzlich = unisexAnpassungsMonateGrundsaetzlich1;
        }

        public void setUnisexTodesDatum(DateTimeJN value)
        {
            unisexTodesDatum = value;
        }

        public void setNormalesRentenbeginnAlter(int value)
        {
            this.normalesRentenbeginnAlter = value;
        }

        public int getNormalesRentenbeginnAlter()
        {
            return this.normalesRentenbeginnAlter;
        }
    }
}
