/*
 * Builds a yes/no notice about implementing a minimum or maximum benefit for one product type, or
 * shows a text given by the caller. For the types BUS and GFV, the open coverage minus the benefit
 * already implemented is compared with the product's minimum benefit; for SKV and RLS, the open
 * coverage alone is compared with it. Below the minimum the label offers the minimum benefit,
 * otherwise the maximum. The three decimal arguments are passed unchanged into each scenario
 * getter. "Ja" returns DialogResult.OK and "Nein" returns Cancel, so the caller reads the answer
 * from the result of ShowDialog.
 */
using System;
using System.Windows.Forms;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinTabControl;
using EvnoTo.BIO.Model.SzenarioDaten;
using SyraNor.Quotes.QuariNia.Enums;

namespace DrateMex.BIO.ApplicationFrames
{
    public partial class HinweisUmsetzung : UIDetailmasken
    {
        /// <summary>
        /// calculatorTypes takes precedence over text: text is used only when calculatorTypes is
        /// null.
        /// </summary>
        public HinweisUmsetzung(Nullable<Calculator_Types> calculatorTypes, string text, decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            InitializeComponent();


            // The cast assumes the customer's scenario is a BIOSzenario; any other type throws
            // InvalidCastException here, before anything is shown.
            BIOSzenario BIOSzenario = (BIOSzenario)Kunde.getSzenario();

            // A null type skips the whole switch; a type not handled below leaves label1 with the
            // text from the resources.
            if(calculatorTypes != null)
            {
                switch (calculatorTypes)
                {
                    case Calculator_Types.BUS:
                        // Example: open coverage 1500 minus 1200 already implemented gives 300;
                        // with a minimum benefit of 500, 300 < 500 selects the minimum-benefit
                        // notice. At exactly 500 the strict comparison fails, and the
                        // maximum-benefit notice is shown.
                        if (BIOSzenario.getBUS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU) - BIOSzenario.getBUS().getUmgesetzteVersicherungssummeGesamt() < BIOSzenario.getBUS().getMinLeistung())
                        {
                            label1.Text = String.Format("Im Falle der Berufsunfähigkeit besteht unter Berücksichtigung der bestehenden und ggf. neu umgesetzten Absicherung (Grundfähigkeitsrente) aktuell eine Absicherungslücke von monatlich {0:C2}. Durch die Mindestrente des Berufsunfähigkeitsschutzes von monatlich {1:C2} ergibt sich ggf. eine Überdeckung.\n\nZur Korrektur einer Überdeckung und optimalen Verteilung eines Budgets auf die Arbeitskraftabsicherung steht Ihnen auch der „Renten-Optimierer“ zu Verfügung.\n\nMöchten Sie die Umsetzung der Mindestrente tätigen?", BIOSzenario.getBUS().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), BIOSzenario.getBUS().getMinLeistung());
                            // This break leaves the switch, so the maximum-benefit text below does
                            // not overwrite the text just set.
                            break;
                        }
                        // {0:C2} and {1:C2} format as currency of the current culture with two
                        // decimals. Here the gap after implementation is shown, which comes from a
                        // different getter than the value used in the comparison.
                        label1.Text = String.Format("Im Falle der Berufsunfähigkeit besteht unter Berücksichtigung der bestehenden und ggf. neu umgesetzten Absicherung (Grundfähigkeitsrente) aktuell eine Absicherungslücke von monatlich {0:C2}. Mit der Höchstrente des Berufsunfähigkeitsschutzes von monatlich {1:C2} verbleibt eine Absicherungslücke.\n\nZur Korrektur einer Unterdeckung und optimalen Verteilung eines Budgets auf die Arbeitskraftabsicherung steht Ihnen auch der „Renten-Optimierer“ zu Verfügung.\n\nMöchten Sie die Umsetzung der Höchstrente tätigen?", BIOSzenario.getBUS().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), BIOSzenario.getBUS().getMaxLeistung());
                        break;
                    case Calculator_Types.GFV:
                        // Same decision as BUS, using the GFV product's open coverage, implemented
                        // sum and minimum benefit.
                        if (BIOSzenario.getGFV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU) - BIOSzenario.getGFV().getUmgesetzteVersicherungssummeGesamt() < BIOSzenario.getGFV().getMinLeistung())
                        {
                            label1.Text = String.Format("Im Falle des Verlustes von Grundfähigkeiten besteht unter Berücksichtigung der bestehenden und ggf. neu umgesetzten Absicherung (Berufs- und/oder Erwerbsunfähigkeitsrente) aktuell eine Absicherungslücke von monatlich {0:C2}. Durch die Mindestrente der Grundfähigkeitsabsicherung von monatlich {1:C2} ergibt sich ggf. eine Überdeckung.\n\nZur Korrektur einer Überdeckung und optimalen Verteilung eines Budgets auf die Arbeitskraftabsicherung steht Ihnen auch der „Renten-Optimierer“ zu Verfügung.\n\nMöchten Sie die Umsetzung der Mindestrente tätigen?", BIOSzenario.getGFV().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), BIOSzenario.getGFV().getMinLeistung());
                            break;
                        }
                        label1.Text = String.Format("Im Falle des Verlustes von Grundfähigkeiten besteht unter Berücksichtigung der bestehenden und ggf. neu umgesetzten Absicherung (Berufs- und/oder Erwerbsunfähigkeitsrente) aktuell eine Absicherungslücke von monatlich {0:C2}. Mit der Höchstrente der Grundfähigkeitsabsicherung von monatlich {1:C2} verbleibt eine Absicherungslücke.\n\nZur Korrektur einer Unterdeckung und optimalen Verteilung eines Budgets auf die Arbeitskraftabsicherung steht Ihnen auch der „Renten-Optimierer“ zu Verfügung.\n\nMöchten Sie die Umsetzung der Höchstrente tätigen?", BIOSzenario.getGFV().getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), BIOSzenario.getGFV().getMaxLeistung());
                        break;
                    case Calculator_Types.SKV:
                        // Unlike BUS and GFV, no implemented sum is subtracted, and the amount
                        // shown as the gap is the same open-coverage value that was compared.
                        if (BIOSzenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU) < BIOSzenario.getSKV().getMinLeistung())
                        {
                            label1.Text = String.Format("Im Falle einer schweren Krankheit besteht unter Berücksichtigung der bestehenden Absicherung aktuell eine Absicherungslücke von {0:C2}. Durch die Mindestversicherungssumme der Schweren Krankheiten Vorsorge von {1:C2} ergibt sich eine Überdeckung.\n\nMöchten Sie die Umsetzung der Mindestversicherungssumme tätigen?", BIOSzenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), BIOSzenario.getSKV().getMinLeistung());
                            break;
                        }
                        // This message shows the maximum value as the maximum sum insured.
                        label1.Text = String.Format("Im Falle einer schweren Krankheit besteht unter Berücksichtigung der bestehenden Absicherung aktuell eine Absicherungslücke von {0:C2}. Mit der Höchstversicherungssumme der Schweren Krankheiten Vorsorge von {1:C2} verbleibt eine Absicherungslücke.\n\nMöchten Sie die Umsetzung der Höchstversicherungssumme tätigen?", BIOSzenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), BIOSzenario.getSKV().getMaxLeistung());
                        break;
                    // Same rule as SKV: the raw open coverage against the minimum sum insured of
                    // the RLS product.
                    case Calculator_Types.RLS:
                        if (BIOSzenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU) < BIOSzenario.getRLS().getMinLeistung())
                        {
                            label1.Text = String.Format("Im Falle Ihres Todes besteht unter Berücksichtigung der bestehenden Absicherung aktuell eine Absicherungslücke von {0:C2}. Durch die Mindestversicherungssumme der RISIKOLEBEN von {1:C2} ergibt sich eine Überdeckung.\n\nMöchten Sie die Umsetzung der Mindestversicherungssumme tätigen?", BIOSzenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), BIOSzenario.getRLS().getMinLeistung());
                            break;
                        }
                        label1.Text = String.Format("Im Falle Ihre Todes besteht unter Berücksichtigung der bestehenden Absicherung aktuell eine Absicherungslücke von {0:C2}. Mit der Höchstversicherungssumme der RISIKOLEBEN von {1:C2} verbleibt eine Absicherungslücke.\n\nMöchten Sie die Umsetzung der Höchstversicherungssumme tätigen?", BIOSzenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), BIOSzenario.getRLS().getMaxLeistung());
                        break;
                    // Any other Calculator_Types value keeps the resource text as the message.
                    default:
                        break;
                }
            }
            else if (!string.IsNullOrEmpty(text))
            {
                // A null or empty text is skipped, so the label keeps its resource text and never
                // goes blank.
                label1.Text = text;
            }
            

           
        }

        /// <summary>
        /// "Ja" carries DialogResult.OK. "Nein" is the CancelButton, so Escape closes the form
        /// with DialogResult.Cancel, the same result as "Nein".
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // The button sets the form's DialogResult to OK before the Click event runs, so
            // closing here keeps OK as the result the caller sees.
            Close();
        }
    }
}
