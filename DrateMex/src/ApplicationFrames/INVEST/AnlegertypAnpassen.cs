/*
 * Radio buttons built from two parallel static arrays preselect the investor type stored in
 * investmentFragen. OK writes the checked entry back, and Cancel closes without writing anything.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;

namespace DrateMex.ApplicationFrames.INVEST
{
    /// <summary>
    /// Lets the customer set the investor type in person, in place of the one the questions give;
    /// "wie ermittelt" takes the personal choice back.
    /// </summary>
    public class AnlegertypAnpassen : UIDetailmasken
    {
        /// <summary>
        /// typen, texte and optionen are matched by index, so all three must keep the same length
        /// and order; entry 0 is null.
        /// </summary>
        private static readonly Anlegertyp?[] typen = { null, Anlegertyp.SICHERHEITSORIENTIERT, Anlegertyp.AUSGEWOGEN, Anlegertyp.DYNAMISCH };
        private static readonly string[] texte = { "wie aus den Fragen ermittelt", "sicherheitsorientiert", "ausgewogen", "dynamisch" };

        private readonly InvestmentFragen investmentFragen;
        private readonly RadioButton[] optionen = new RadioButton[typen.Length];

        public AnlegertypAnpassen(InvestmentFragen investmentFragen, InvestmentData investmentData)
        {
            this.investmentFragen = investmentFragen;
            Text = "Anlegertyp";
            lblTitel.Text = "Anlegertyp direkt bestimmen";
            ClientSize = new Size(380, 230);
            for (int i = 0; i < typen.Length; i++)
            {
                // Buttons stack 28 pixels apart from y = 48, so the fourth sits at 48 + 3 × 28 =
                // 132. Because they share the form as parent, they are mutually exclusive.
                optionen[i] = new RadioButton { Text = texte[i], AutoSize = true, Location = new Point(24, 48 + i * 28) };
                // A stored null equals typen[0], so the first button is checked when no personal
                // type is set.
                optionen[i].Checked = investmentFragen.getAnlegertypIndividuell() == typen[i];
                Controls.Add(optionen[i]);
            }
            // OK ends 4 pixels left of the horizontal centre and Cancel starts 4 pixels right of
            // it, both 12 pixels above the bottom edge. With a width of 380 the centre is 190.
            btnOk.Location = new Point(ClientSize.Width / 2 - btnOk.Width - 4, ClientSize.Height - btnOk.Height - 12);
            btnAbbrechen.Location = new Point(ClientSize.Width / 2 + 4, btnOk.Top);
            btnOk.Visible = btnAbbrechen.Visible = true;
            btnOk.Click += btnOk_Click;
            btnAbbrechen.Click += (sender, e) => Close();
            setVisualStyle();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            for (int i = 0; i < typen.Length; i++)
            {
                if (optionen[i].Checked)
                {
                    investmentFragen.setAnlegertypIndividuell(typen[i]);
                }
            }
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
