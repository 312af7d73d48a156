/*
 * Fills, selects and reads a contribution-growth rate in an Infragistics combo box whose item
 * values are decimal fractions. fillCombo must run before selectValue and getSelectedValue,
 * because both cast each item's DataValue to decimal. Items added with non-decimal values would
 * make those casts throw.
 */
using System.Collections.Generic;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;

namespace DrateMex.CustomControls.Beitragserfassung
{
    class BeitragsdynamikStateHandler
    {
        /// <summary>
        /// Appended as the last combo item and labelled "BBG" instead of a percentage.
        /// </summary>
        internal static readonly decimal STEIGERTUNG_BBG = 0.0175M;

        internal static void fillCombo(UltraComboEditor editor, bool addBBG)
        {
            List<decimal> listWerte = new List<decimal>();
            listWerte.Add(0M);
            listWerte.Add(0.03M);
            listWerte.Add(0.05M);
            listWerte.Add(0.07M);

            listWerte.Add(0.1M);
            
            // Without addBBG the list has five items from 0 to 10 percent; with it, a sixth item
            // follows the 10 percent entry.
            if (addBBG)
            {
                listWerte.Add(STEIGERTUNG_BBG);
            }
            editor.Items.Clear();
            for(int i = 0; i < listWerte.Count;i++) 
            {
                decimal fillValue = listWerte[i];
                ValueListItem fillItem = new ValueListItem();
                fillItem.DataValue = fillValue;
                if (addBBG && fillValue == STEIGERTUNG_BBG)
                {
                    fillItem.DisplayText = "BBG";
                }
                else
                {
                    // P0 formats with no decimals in the current culture, e.g. 0.07 is shown as 7
                    // percent; the spacing and sign placement depend on the culture.
                    fillItem.DisplayText = "" + fillValue.ToString("P0");
                }
                editor.Items.Add(fillItem);
            }
        }

        /// <summary>
        /// Picks the first item whose value equals selectedValue exactly; if none matches, the
        /// current selection stays unchanged.
        /// </summary>
        internal static void selectValue(UltraComboEditor editor, decimal selectedValue)
        {
            foreach (ValueListItem item in editor.Items)
            {
                decimal itemValue = (decimal)item.DataValue;
                if (itemValue == selectedValue)
                {
                    editor.SelectedItem = item;
                    break;
                }
            }
        }

        internal static decimal getSelectedValue(UltraComboEditor editor)
        {
            if (editor.SelectedItem != null)
            {
                return (decimal)editor.SelectedItem.DataValue;
            }
            // No selection returns 0, the same value as the 0 percent item, so a caller cannot
            // tell the two apart.
            return 0M;
        }
    }
}
