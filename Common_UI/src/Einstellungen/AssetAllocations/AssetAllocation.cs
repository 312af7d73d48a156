/*
 * Edits the percentage shares of four fund types across five classes for one of four investment
 * horizons of an AssetAllocation model, and colors each class column by whether its shares add up
 * to 100. A model is assigned through AssetAllocationItem. fillGUI then picks the horizon that
 * matches selectedAnlagehorizont, checks its radio button, copies its twenty shares into the
 * inputs and recolors the columns. Each input's Validated handler writes its value into the
 * current horizon and calls fillGUI again, so the colors follow every edit. Choosing a radio
 * button updates selectedAnlagehorizont and redraws through the same path, while the updating flag
 * stops the events that fillGUI itself raises from re-entering it.
 */
using System;
using Common_Core.Model.Basisdaten.AssetAllocations;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using System.Drawing;

namespace Common_UI.Einstellungen.AssetAllocations
{
    public partial class AssetAllocation : UIBasisControl
    {
        /// <summary>
        /// Re-entrancy guard for fillGUI. Setting a radio button's Checked inside fillGUI raises
        /// CheckedChanged, which calls toogleAnlagehorizont and then fillGUI again. While this flag
        /// is true, that nested call returns at once.
        /// </summary>
        private bool updating;
        /// <summary>
        /// The model being edited. It stays null until AssetAllocationItem gets a non-null value,
        /// and fillGUI does nothing while it is null.
        /// </summary>
        private Common_Core.Model.Basisdaten.AssetAllocations.AssetAllocation assetAllocation;
        /// <summary>
        /// The horizon object whose shares are on screen, taken from assetAllocation by fillGUI.
        /// The Validated handlers write into this object, so every edit changes the model directly.
        /// </summary>
        private Anlagehorizont currentHorizont;
        /// <summary>
        /// Starts at the longest horizon, so a newly assigned model opens on sehr langfristig and
        /// fillGUI checks that radio button.
        /// </summary>
        private AnlagehorizontType selectedAnlagehorizont = AnlagehorizontType.SEHRLANGFRISTIG;

        public Common_Core.Model.Basisdaten.AssetAllocations.AssetAllocation AssetAllocationItem
        {
            get { return assetAllocation; }
            set
            {
                // A null assignment is ignored, and the previous model and its displayed values
                // stay in place.
                if (value == null) return;
                assetAllocation = value;
                fillGUI();
            }
        }

        /// <summary>
        /// Runs the steps in order: choose the horizon, sync the radio button, load the inputs,
        /// then color the columns. checkKlassen reads the sums from the model, not from the inputs.
        /// </summary>
        public override void fillGUI()
        {
            if (assetAllocation == null) return;

            if (updating) return;
            // Set before any radio button is touched, so the CheckedChanged events raised below
            // stop at the guard above. selectedAnlagehorizont already holds the value that those
            // events would assign.
            updating = true;

            if (selectedAnlagehorizont.Equals(AnlagehorizontType.KURZFRISTIG))
            {
                currentHorizont = assetAllocation.getKurzfristig();
                rdbKurzfristig.Checked = true;
            }
            else if (selectedAnlagehorizont.Equals(AnlagehorizontType.MITTELFRISTIG))
            {
                currentHorizont = assetAllocation.getMittelfristig();
                rdbMittelfristig.Checked = true;
            }
            else if (selectedAnlagehorizont.Equals(AnlagehorizontType.LANGFRISTIG))
            {
                currentHorizont = assetAllocation.getLangfristig();
                rdbLangfristig.Checked = true;
            }
            else if (selectedAnlagehorizont.Equals(AnlagehorizontType.SEHRLANGFRISTIG))
            {
                currentHorizont = assetAllocation.getSehrLangfristig();
                rdbSehrLangfristig.Checked = true;
            }
            fillAnlagehorizont(currentHorizont);
            checkKlassen(currentHorizont);
            updating = false;
        }

        /// <summary>
        /// Colors each class column by the sum of its four shares. For example, 40 + 30 + 20 + 10 =
        /// 100 turns the column light green, and 60 + 30 + 20 + 0 = 110 turns it red. The
        /// comparison is exact on decimal, so 99.99 matches neither and the column's color
        /// is reset to the default.
        /// </summary>
        private void checkKlassen(Anlagehorizont horizont)
        {
            if (horizont.getKlasse1().getKlassenSumme() > 100.00M)
            {
                setKlasse1(Color.Red);
            }
            else if (horizont.getKlasse1().getKlassenSumme() == 100.00M)
            {
                setKlasse1(Color.LightGreen);
            }
            else
            {
                setKlasse1(Color.Empty);
            }
            if (horizont.getKlasse2().getKlassenSumme() > 100.00M)
            {
                setKlasse2(Color.Red);
            }
            else if (horizont.getKlasse2().getKlassenSumme() == 100.00M)
            {
                setKlasse2(Color.LightGreen);
            }
            else
            {
                setKlasse2(Color.Empty);
            }
            if (horizont.getKlasse3().getKlassenSumme() > 100.00M)
            {
                setKlasse3(Color.Red);
            }
            else if (horizont.getKlasse3().getKlassenSumme() == 100.00M)
            {
                setKlasse3(Color.LightGreen);
            }
            else
            {
                setKlasse3(Color.Empty);
            }

            if (horizont.getKlasse4().getKlassenSumme() > 100.00M)
            {
                setKlasse4(Color.Red);
            }
            else if (horizont.getKlasse4().getKlassenSumme() == 100.00M)
            {
                setKlasse4(Color.LightGreen);
            }
            else
            {
                setKlasse4(Color.Empty);
            }
            if (horizont.getKlasse5().getKlassenSumme() > 100.00M)
            {
                setKlasse5(Color.Red);
            }
            else if (horizont.getKlasse5().getKlassenSumme() == 100.00M)
            {
                setKlasse5(Color.LightGreen);
            }
            else
            {
                setKlasse5(Color.Empty);
            }
            // Repaints so the new background colors show at once.
            Refresh();
        }
        protected override void OnVisibleChanged(EventArgs e)
        {
            // The colors are reapplied only once fillGUI has loaded a horizon, since
            // currentHorizont is null before that. This runs each time the control is shown or
            // hidden.
            if (currentHorizont != null) checkKlassen(currentHorizont);
            base.OnVisibleChanged(e);
        }

        /// <summary>
        /// Gives one color to all four inputs in class column 1, one input per share row. Each
        /// setKlasseN does the same for its own column, and each input writes into the Appearance
        /// object created for it in InitializeComponent.
        /// </summary>
        private void setKlasse1(Color color)
        {
            A1.Appearance.BackColor = color;
            R1.Appearance.BackColor = color;
            O1.Appearance.BackColor = color;
            V1.Appearance.BackColor = color;
        }

        private void setKlasse2(Color color)
        {
            A2.Appearance.BackColor = color;
            R2.Appearance.BackColor = color;
            O2.Appearance.BackColor = color;
            V2.Appearance.BackColor = color;
        }

        private void setKlasse3(Color color)
        {
            A3.Appearance.BackColor = color;
            R3.Appearance.BackColor = color;
            O3.Appearance.BackColor = color;
            V3.Appearance.BackColor = color;
        }

        private void setKlasse4(Color color)
        {
            A4.Appearance.BackColor = color;
            R4.Appearance.BackColor = color;
            O4.Appearance.BackColor = color;
            V4.Appearance.BackColor = color;
        }
        private void setKlasse5(Color color)
        {
            A5.Appearance.BackColor = color;
            R5.Appearance.BackColor = color;
            O5.Appearance.BackColor = color;
            V5.Appearance.BackColor = color;
        }

        /// <summary>
        /// The inputs A, R, O and V sit in the rows labelled Aktienfonds, Rentenfonds, offene
        /// Immobilienfonds and Lebensversicherung, and the digit gives the Klasse column. Each
        /// block below fills one share row for all five classes.
        /// </summary>
        private void fillAnlagehorizont(Anlagehorizont horizont)
        {
            A1.Value = horizont.getKlasse1().getAnteilAktienfonds();
            A2.Value = horizont.getKlasse2().getAnteilAktienfonds();
            A3.Value = horizont.getKlasse3().getAnteilAktienfonds();
            A4.Value = horizont.getKlasse4().getAnteilAktienfonds();
            A5.Value = horizont.getKlasse5().getAnteilAktienfonds();

            R1.Value = horizont.getKlasse1().getAnteilRentenfonds();
            R2.Value = horizont.getKlasse2().getAnteilRentenfonds();
            R3.Value = horizont.getKlasse3().getAnteilRentenfonds();
            R4.Value = horizont.getKlasse4().getAnteilRentenfonds();
            R5.Value = horizont.getKlasse5().getAnteilRentenfonds();

            O1.Value = horizont.getKlasse1().getAnteilOffeneImmobilienfonds();
            O2.Value = horizont.getKlasse2().getAnteilOffeneImmobilienfonds();
            O3.Value = horizont.getKlasse3().getAnteilOffeneImmobilienfonds();
            O4.Value = horizont.getKlasse4().getAnteilOffeneImmobilienfonds();
            O5.Value = horizont.getKlasse5().getAnteilOffeneImmobilienfonds();

            V1.Value = horizont.getKlasse1().getAnteilLebensversicherung();
            V2.Value = horizont.getKlasse2().getAnteilLebensversicherung();
            V3.Value = horizont.getKlasse3().getAnteilLebensversicherung();
            V4.Value = horizont.getKlasse4().getAnteilLebensversicherung();
            V5.Value = horizont.getKlasse5().getAnteilLebensversicherung();
        }

        /// <summary>
        /// Stores the edited value, then fillGUI reloads all inputs and recolors them. For example,
        /// if class 1 holds 40, 30 and 20 and the fourth share is set to 10, the column turns light
        /// green at once. The input's MinValue and MaxValue keep each share between 0 and 100. A
        /// column can still add up to more than 100, which checkKlassen shows in red. The other
        /// nineteen handlers follow the same pattern for their own class and share.
        /// </summary>
        private void A1_Validated(object sender, EventArgs e)
        {
            // Only the current horizon is changed, so the other three horizons keep their own
            // shares when the user switches radio buttons.
            currentHorizont.getKlasse1().setAnteilAktienfonds((decimal)A1.Value);
            fillGUI();
        }

        private void R1_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse1().setAnteilRentenfonds((decimal)R1.Value);
            fillGUI();
        }

        private void O1_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse1().setAnteilOffeneImmobilienfonds((decimal)O1.Value);
            fillGUI();
        }

        private void V1_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse1().setAnteilLebensversicherung((decimal)V1.Value);
            fillGUI();
        }

        private void A2_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse2().setAnteilAktienfonds((decimal)A2.Value);
            fillGUI();
        }

        private void R2_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse2().setAnteilRentenfonds((decimal)R2.Value);
            fillGUI();
        }

        private void O2_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse2().setAnteilOffeneImmobilienfonds((decimal)O2.Value);
            fillGUI();
        }

        private void V2_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse2().setAnteilLebensversicherung((decimal)V2.Value);
            fillGUI();
        }

        private void A3_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse3().setAnteilAktienfonds((decimal)A3.Value);
            fillGUI();
        }

        private void R3_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse3().setAnteilRentenfonds((decimal)R3.Value);
            fillGUI();
        }

        private void O3_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse3().setAnteilOffeneImmobilienfonds((decimal)O3.Value);
            fillGUI();
        }

        private void V3_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse3().setAnteilLebensversicherung((decimal)V3.Value);
            fillGUI();
        }

        private void A4_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse4().setAnteilAktienfonds((decimal)A4.Value);
            fillGUI();
        }

        private void R4_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse4().setAnteilRentenfonds((decimal)R4.Value);
            fillGUI();
        }

        private void O4_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse4().setAnteilOffeneImmobilienfonds((decimal)O4.Value);
            fillGUI();
        }

        private void V4_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse4().setAnteilLebensversicherung((decimal)V4.Value);
            fillGUI();
        }

        private void A5_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse5().setAnteilAktienfonds((decimal)A5.Value);
            fillGUI();
        }

        private void R5_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse5().setAnteilRentenfonds((decimal)R5.Value);
            fillGUI();
        }

        private void O5_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse5().setAnteilOffeneImmobilienfonds((decimal)O5.Value);
            fillGUI();
        }

        private void V5_Validated(object sender, EventArgs e)
        {
            currentHorizont.getKlasse5().setAnteilLebensversicherung((decimal)V5.Value);
            fillGUI();
        }

        /// <summary>
        /// CheckedChanged fires for the button being checked and for the one being unchecked.
        /// toogleAnlagehorizont reads all four buttons, so the result is the same whichever one
        /// raised the event.
        /// </summary>
        private void rdbKurzfristig_CheckedChanged(object sender, EventArgs e)
        {
            toogleAnlagehorizont();
        }

        private void rdbMittelfristig_CheckedChanged(object sender, EventArgs e)
        {
            toogleAnlagehorizont();
        }

        private void rdbLangfristig_CheckedChanged(object sender, EventArgs e)
        {
            toogleAnlagehorizont();
        }

        private void rdbSehrLangfristig_CheckedChanged(object sender, EventArgs e)
        {
            toogleAnlagehorizont();
        }

        /// <summary>
        /// The ifs are independent, so the last checked button in this list wins. If none is
        /// checked, selectedAnlagehorizont keeps its previous value. fillGUI then loads the chosen
        /// horizon, unless a fillGUI call is already running.
        /// </summary>
        private void toogleAnlagehorizont()
        {
            if (rdbKurzfristig.Checked) selectedAnlagehorizont = AnlagehorizontType.KURZFRISTIG;
            if (rdbMittelfristig.Checked) selectedAnlagehorizont = AnlagehorizontType.MITTELFRISTIG;
            if (rdbLangfristig.Checked) selectedAnlagehorizont = AnlagehorizontType.LANGFRISTIG;
            if (rdbSehrLangfristig.Checked) selectedAnlagehorizont = AnlagehorizontType.SEHRLANGFRISTIG;
            fillGUI();
        }
    }
}
