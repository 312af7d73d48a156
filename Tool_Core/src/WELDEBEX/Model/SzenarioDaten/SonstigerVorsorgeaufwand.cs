/*
 * One line of other provision expenses with text, amount, payments per year, type and a read-only
 * flag. getBeitragProJahr turns amount and frequency into a yearly figure and scales only LV
 * entries by a fixed factor.
 */
namespace Tool_Core.WELDEBEX.Model.SzenarioDaten

{
    public class SonstigerVorsorgeaufwand

    {

        private string text;



        private decimal betrag;



        private bool readOnly;



        private SonstigerVorsorgeAufwandType type;



        /// <summary>
        /// Defaults to 12 under every constructor; readOnly defaults to false, and text stays null
        /// unless a constructor sets it.
        /// </summary>
        private int zahlungsweise = 12;



        public SonstigerVorsorgeaufwand(SonstigerVorsorgeAufwandType type)

        {

            this.type = type;

        }



        public SonstigerVorsorgeaufwand(string text, SonstigerVorsorgeAufwandType type)

        {

            this.type = type;

            this.text = text;

        }



        public SonstigerVorsorgeaufwand(string text, SonstigerVorsorgeAufwandType type, bool readOnly)

        {

            this.type = type;

            this.text = text;

            this.readOnly = readOnly;

        }





        public void setText(string t)

        {

            this.text = t;

        }

        public string getText()

        {

            return this.text;

        }



        public void setBetrag(decimal d)

        {

            this.betrag = d;

        }

        public decimal getBetrag()

        {

            return this.betrag;

        }



        public void setZahlungsweise(int z)

        {

            this.zahlungsweise = z;

        }



        public int getZahlungsweise()

        {

            return this.zahlungsweise;

        }



        /// <summary>
        /// The yearly value is frequency times amount: 12 × 50 gives 600, and an LV entry yields
        /// 600 × 0.88 = 528. A frequency of 0 gives 0.
        /// </summary>
        public decimal getBeitragProJahr()

        {

            if (getSonstigerVorsorgeAufwandType() == SonstigerVorsorgeAufwandType.LV)

            {

                return (this.zahlungsweise * betrag) * (decimal)0.88;

            }

            else

            {

                return this.zahlungsweise * this.betrag;

            }

        }



        public void setReadOnly(bool readOnly)

        {

            this.readOnly = readOnly;

        }

        public bool isReadOnly()

        {

            return this.readOnly;

        }



        public SonstigerVorsorgeAufwandType getSonstigerVorsorgeAufwandType()

        {

            return this.type;

        }



    }

}
