/*
 * Represents one monthly row of the fuel-cost table, with the month name, litres and spending for
 * two drivers, and a price per litre. Setting the price raises PreisProLiterChangedEvent, which
 * lets the owning list fill in the other four figures.
 */
using System;

namespace Common_UI.ApplicationFrames.Rechentools
{
    public class AusgabenFahrer
    {
        private decimal mPreisProLiter;

        public event EventHandler PreisProLiterChangedEvent;

        public string Monat { get; set; }
        public decimal LiterFahrer1 { get; set; }
        public decimal LiterFahrer2 { get; set; }
        public decimal AusgabenFahrer1 { get; set; }
        public decimal AusgabenFahrer2 { get; set; }
        public decimal PreisProLiter
        {
            get { return mPreisProLiter; }
            set
            {
                // The event is raised on every assignment, even when the value is unchanged.
                mPreisProLiter = value;
                OnPreisProLiterChanged();
            }
        }

        private void OnPreisProLiterChanged()
        {
            // When no handler is attached, setting the price only stores the value.
            if (PreisProLiterChangedEvent != null)
            {
                PreisProLiterChangedEvent(this, EventArgs.Empty);
            }
        }
    }
}
