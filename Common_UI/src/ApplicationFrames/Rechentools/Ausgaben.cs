/*
 * Holds twelve monthly fuel-cost rows and recalculates them when a row's price per litre changes
 * or when one of the two fixed inputs is set. For the first driver, the monthly spending is fixed
 * and the litres follow from the price. For the second driver, the litres are fixed and the
 * spending follows from the price. Each row recalculation also rebuilds the four totals over all
 * rows. SuspendEvents turns off every automatic recalculation so that values can be set in bulk,
 * but ResumeEvents only clears the flag, so the caller must then call BerechneAlleAusgaben.
 */
using System;
using EvraRia.Collection;

namespace Common_UI.ApplicationFrames.Rechentools
{
    public class Ausgaben: ListJN<AusgabenFahrer>
    {
        private decimal ausgabenFixFahrerA = 100M;
        private int mLiterFixFahrerB = 50;
        /// <summary>
        /// This single flag gates both the row price handler and the setters of the two fixed
        /// inputs.
        /// </summary>
        private bool mSuspendPreisProLiterChangedEvent;
        private decimal mSummeLiterFahrer1 = 0;
        private decimal mSummeLiterFahrer2 = 0;
        private decimal mSummeAusgabenFahrer1 = 0;
        private decimal mSummeAusgabenFahrer2 = 0;

        public Ausgaben()
        {
            this.add(new AusgabenFahrer() {Monat = "Januar"});
            this.add(new AusgabenFahrer() {Monat = "Februar"});
            this.add(new AusgabenFahrer() {Monat = "März"});
            this.add(new AusgabenFahrer() {Monat = "April"});
            this.add(new AusgabenFahrer() {Monat = "Mai"});
            this.add(new AusgabenFahrer() {Monat = "Juni"});
            this.add(new AusgabenFahrer() {Monat = "Juli"});
            this.add(new AusgabenFahrer() {Monat = "August"});
            this.add(new AusgabenFahrer() {Monat = "September"});
            this.add(new AusgabenFahrer() {Monat = "Oktober"});
            this.add(new AusgabenFahrer() {Monat = "November"});
            this.add(new AusgabenFahrer() {Monat = "Dezember"});

            // Only the twelve rows created above are subscribed to the price-change event here.
            foreach (AusgabenFahrer ausgabenFahrer in this)
            {
                ausgabenFahrer.PreisProLiterChangedEvent +=
                    new EventHandler(ausgabenFahrer_PreisProLiterChangedEvent);
            }
        }

        private void ausgabenFahrer_PreisProLiterChangedEvent(object sender, EventArgs e)
        {
            if (!mSuspendPreisProLiterChangedEvent)
            {
                // The cast holds because this handler is attached only to AusgabenFahrer rows.
                AusgabenFahrer ausgabenFahrer = (AusgabenFahrer) sender;
                BerechneAusgabenFahrer(ausgabenFahrer);
            }
        }

        private void BerechneAusgabenFahrer(AusgabenFahrer ausgabenFahrer)
        {
            // For example, 100 / 1.70 = 58.8235… is rounded to 58.82 litres. Math.Round on a
            // decimal rounds midpoints to even. A PreisProLiter of 0 makes the decimal division
            // throw DivideByZeroException.
            ausgabenFahrer.LiterFahrer1 = Math.Round(ausgabenFixFahrerA / ausgabenFahrer.PreisProLiter, 2);
            ausgabenFahrer.AusgabenFahrer1 = ausgabenFixFahrerA;
            ausgabenFahrer.LiterFahrer2 = mLiterFixFahrerB;
            // This value is not rounded: 50 litres at 1.70 gives 85.00.
            ausgabenFahrer.AusgabenFahrer2 = mLiterFixFahrerB * ausgabenFahrer.PreisProLiter;
            BerechneSummen();
        }

        public decimal AusgabenFixFahrerA
        {
            get { return ausgabenFixFahrerA; }
            set
            {
                ausgabenFixFahrerA = value;
                if (!mSuspendPreisProLiterChangedEvent)
                {
                    // Every row is refilled, because the fixed amount applies to all months.
                    BerechneAlleAusgaben();
                }
            }
        }

        public int LiterFixFahrerB
        {
            get { return mLiterFixFahrerB; }

            set
            {
                mLiterFixFahrerB = value;
                if (!mSuspendPreisProLiterChangedEvent)
                {
                    // Changing the fixed litres affects the second driver's litres and spending in
                    // all months.
                    BerechneAlleAusgaben();
                }
            }
        }

        public void BerechneAlleAusgaben()
        {
            foreach (AusgabenFahrer ausgabenFahrer in this)
            {
                BerechneAusgabenFahrer(ausgabenFahrer);
            }
            BerechneSummen();
        }

        public void SuspendEvents()
        {
            mSuspendPreisProLiterChangedEvent = true;
        }
        public void ResumeEvents()
        {
            // Rows whose price changed while suspended keep their old figures until
            // BerechneAlleAusgaben runs.
            mSuspendPreisProLiterChangedEvent = false;
        }

        private void BerechneSummen()
        {
            // The totals start again from zero on each call, so repeated calls replace them
            // instead of adding to them.
            ResetSummen();
            foreach (AusgabenFahrer ausgabenFahrer in this)
            {
                mSummeLiterFahrer1 += ausgabenFahrer.LiterFahrer1;
                mSummeLiterFahrer2 += ausgabenFahrer.LiterFahrer2;

                mSummeAusgabenFahrer1 += ausgabenFahrer.AusgabenFahrer1;
                mSummeAusgabenFahrer2 += ausgabenFahrer.AusgabenFahrer2;
            }
        }

        private void ResetSummen()
        {
            mSummeLiterFahrer1 = 0M;
            mSummeLiterFahrer2 = 0M;
            mSummeAusgabenFahrer1 = 0M;
            mSummeAusgabenFahrer2 = 0M;
        }

        public decimal SummeLiterFahrer1
        {
            get { return mSummeLiterFahrer1; }
        }

        public decimal SummeLiterFahrer2
        {
            get { return mSummeLiterFahrer2; }
        }

        public decimal SummeAusgabenFahrer1
        {
            get { return mSummeAusgabenFahrer1; }
        }

        public decimal SummeAusgabenFahrer2
        {
            get { return mSummeAusgabenFahrer2; }
        }
    }
}
