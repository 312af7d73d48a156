
/*
 * Holds five decimal totals of the savings phase as plain fields with paired setters and getters.
 * Nothing is rounded or checked, so each total is zero until its setter runs.
 */
namespace Tool_Core.WRR.Model.SzenarioDaten
{
    /// <summary>
    /// Holds the totals of the savings phase.
    /// </summary>
    public class AnsparphaseWohnRiesterSumme
    {
        /// <summary>
        /// Stored exactly as given. Nothing here derives it from the other totals.
        /// </summary>
        private decimal summeSparleistung;
        
        public void setSummeSparleistung(decimal value)
        {
            this.summeSparleistung = value;
        }

        public decimal getSummeSparleistung()
        {
            return summeSparleistung;
        }
        
        private decimal summeZulagen;
        
        public void setSummeZulagen(decimal value)
        {
            this.summeZulagen = value;
        }

        public decimal getSummeZulagen()
        {
            return summeZulagen;
        }

        /// <summary>
        /// Independent of summeNettobeitrag and summeSteuerersparnis. The class never relates these
        /// totals to each other.
        /// </summary>
        private decimal summeEigenbeitrag;

        public void setSummeEigenbeitrag(decimal value)
        {
            this.summeEigenbeitrag = value;
        }

        public decimal getSummeEigenbeitrag()
        {
            return summeEigenbeitrag;
        }

        private decimal summeSteuerersparnis;

        public void setSummeSteuerersparnis(decimal value)
        {
            this.summeSteuerersparnis = value;
        }

        public decimal getSummeSteuerersparnis()
        {
            return summeSteuerersparnis;
        }

        private decimal summeNettobeitrag;

        /// <summary>
        /// C# tells the two setSummeNettobeitrag overloads apart by their parameters: this one
        /// takes a value and stores it, and the parameterless one below reads it back.
        /// </summary>
        public void setSummeNettobeitrag(decimal value)
        {
            this.summeNettobeitrag = value;
        }

        /// <summary>
        /// The name says set, but this returns the stored net contribution. Renaming it changes the
        /// public interface.
        /// </summary>
        public decimal setSummeNettobeitrag()
        {
            return summeNettobeitrag;
        }
     }
}
