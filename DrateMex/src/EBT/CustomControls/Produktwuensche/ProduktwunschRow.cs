/*
 * Shows one product-wish question as a label and a row of radio buttons, one per possible answer,
 * each tagged with its ProduktwunschStatus. SetProduktwunsch has to come first, since it builds
 * the buttons and sets the wish that UpdateProduktwunsch and the click handler read. A click
 * writes the tagged status to the wish and raises RowDataUpdatedEvent, while UpdateProduktwunsch
 * only refreshes the buttons from the wish.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.EBT.Model.SzenarioDaten;
using Infragistics.Win.Misc;

namespace DrateMex.EBT.CustomControls.Produktwuensche
{
    /// <summary>
    /// One product-wish question: its text and one option per possible answer. Choosing an answer
    /// writes it to the wish and raises RowDataUpdatedEvent.
    /// </summary>
    public class ProduktwunschRow : UserControl
    {
        public delegate void RowDataUpdated();

        public event RowDataUpdated RowDataUpdatedEvent;

        private readonly UltraLabel lblFrage = new UltraLabel();
        private readonly List<RadioButton> antworten = new List<RadioButton>();
        private Produktwunsch produktwunsch;
        /// <summary>
        /// True while UpdateProduktwunsch sets Checked, so the handler ignores those changes and
        /// neither writes back nor raises the event.
        /// </summary>
        private bool updating;

        public ProduktwunschRow()
        {
            Size = new Size(700, 30);
            lblFrage.Location = new Point(3, 6);
            lblFrage.Size = new Size(330, 20);
            Controls.Add(lblFrage);
        }

        public void SetProduktwunsch(Produktwunsch wunsch)
        {
            produktwunsch = wunsch;
            lblFrage.Text = wunsch.getFrageText();
            // Buttons start right of the label (3 + 330) and step 120 px, so the third answer sits
            // at x = 580.
            int x = 340;
            foreach (KeyValuePair<string, ProduktwunschStatus> antwort in wunsch.getMoeglicheAntworten())
            {
                RadioButton rb = new RadioButton { Text = antwort.Key, Tag = antwort.Value, AutoSize = true, Location = new Point(x, 4) };
                rb.CheckedChanged += antwort_CheckedChanged;
                antworten.Add(rb);
                Controls.Add(rb);
                x += 120;
            }
            UpdateProduktwunsch();
        }

        /// <summary>Shows the answer the wish holds now.</summary>
        public void UpdateProduktwunsch()
        {
            updating = true;
            foreach (RadioButton rb in antworten)
            {
                rb.Checked = (ProduktwunschStatus)rb.Tag == produktwunsch.getFrageStatus();
            }
            updating = false;
        }

        private void antwort_CheckedChanged(object sender, System.EventArgs e)
        {
            RadioButton rb = (RadioButton)sender;
            // Unchecking the old button also fires CheckedChanged, so only the newly checked one
            // writes, giving one status change and one event per click.
            if (updating || !rb.Checked)
            {
                return;
            }
            produktwunsch.setFrageStatus((ProduktwunschStatus)rb.Tag);
            RowDataUpdatedEvent?.Invoke();
        }
    }
}
