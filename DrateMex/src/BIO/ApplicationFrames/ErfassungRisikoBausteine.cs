/*
 * Offers a fixed list of seven risk categories in a grid and, once the user picks one, closes
 * itself and opens the matching capture dialog for that category. The constructor binds key/text
 * pairs to the grid, whose layout handler shows only the text column and whose row handler makes
 * every row read-only. A double-click on a row and the OK button take the same path: read the enum
 * key from the row's bound pair, close this form, then pass the key to one switch that opens the
 * follow-up dialog modally.
 */
using System;
using System.Windows.Forms;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinGrid;
using EvnoTo.BIO.Types.Enum;
using DrateMex.BIO.ApplicationFrames.BiometrischeRisiken;
using EnumRisikoKategorie = EvnoTo.BIO.Types.Enum.EnumRisikoKategorie;
using EvraRia.Collection.Interfaces;

namespace DrateMex.BIO.ApplicationFrames
{
    public partial class ErfassungRisikoBausteine : UIDetailmasken
    {
        /// <summary>
        /// Builds the selection list once per form instance; the list order fixes the row order in
        /// the grid.
        /// </summary>
        public ErfassungRisikoBausteine()
        {
            InitializeComponent();

            // Each entry pairs an EnumRisikoKategorie value, read back later as the selection,
            // with the German text the user sees; the RLS key carries the text "Todesfall".
            IListJN<KeyValuePairJN<Enum, string>> RisikoAngebote = new ListJN<KeyValuePairJN<Enum, string>>();
            RisikoAngebote.add(new KeyValuePairJN<Enum, string>(EnumRisikoKategorie.BERUFSUNFAEHIGKEIT, "Berufs-/Erwerbsunfähigkeit"));
            RisikoAngebote.add(new KeyValuePairJN<Enum, string>(EnumRisikoKategorie.KRANKENTAGEGELD, "Krankentagegeld"));
            RisikoAngebote.add(new KeyValuePairJN<Enum, string>(EnumRisikoKategorie.PFLEGEFALL, "Pflegefall"));
            RisikoAngebote.add(new KeyValuePairJN<Enum, string>(EnumRisikoKategorie.SCHWEREKRANKHEITEN, "Schwere Krankheiten"));
            RisikoAngebote.add(new KeyValuePairJN<Enum, string>(EnumRisikoKategorie.RLS, "Todesfall"));
            RisikoAngebote.add(new KeyValuePairJN<Enum, string>(EnumRisikoKategorie.UNFALL, "Unfall"));
            RisikoAngebote.add(new KeyValuePairJN<Enum, string>(EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN, "Verlust von Grundfähigkeiten"));

            // Binding produces two columns, index 0 for the key and index 1 for the text, which
            // the InitializeLayout handler relies on.
            gridAbsicherungsbedarf.DataSource = RisikoAngebote;
        }
        private void gridAbsicherungsbedarf_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // Column 0 holds the enum key, which is needed only in code, so it is hidden.
            e.Layout.Bands[0].Columns[0].Hidden = true;
            e.Layout.Bands[0].Columns[1].Header.Caption = string.Empty;
            // Five pixels less than the grid width, for example 367 - 5 = 362, so the single
            // visible column fills the grid without a horizontal scrollbar.
            e.Layout.Bands[0].Columns[1].Width = gridAbsicherungsbedarf.Width - 5;
        }
        private void gridAbsicherungsbedarf_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // Walks every row, not only e.Row, so each initialized row reapplies the settings to
            // all rows; the result is the same no matter how often it runs.
            foreach (UltraGridRow Row in gridAbsicherungsbedarf.Rows)
            {
                Row.Cells[0].Appearance.TextHAlign = Infragistics.Win.HAlign.Center;
                // NoEdit rows cannot be edited, but the row is still passed to DoubleClickRow
                // and can still become ActiveRow for OK.
                Row.Activation = Activation.NoEdit;
            }
        }
        private void gridAbsicherungsbedarf_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
        {
            // ListObject is the bound KeyValuePairJN from the constructor's list, so the cast
            // holds for every row of this grid.
            KeyValuePairJN<Enum, string> RisikoAngebote = (KeyValuePairJN<Enum, string>)e.Row.ListObject;
            EnumRisikoKategorie enumRisikoKategorie = (EnumRisikoKategorie)RisikoAngebote.Key;
            // The key is read before Close, and the helper called next uses only that key, not the
            // grid or the form.
            Close();

            setEnumRisikoKategorieClickRisiken(enumRisikoKategorie);
        }
        /// <summary>
        /// Opens the dialog for the chosen category modally, so the caller's handler returns only
        /// after that dialog is closed.
        /// </summary>
        private void setEnumRisikoKategorieClickRisiken(EnumRisikoKategorie enumRisikoKategorie)
        {
            // All seven keys in the list have a case; another value reaches default and opens
            // nothing.
            switch (enumRisikoKategorie)
            {
                case EnumRisikoKategorie.RLS:
                    Todesfall frmTodesfall = new Todesfall();
                    frmTodesfall.ShowDialog();
                    break;
                case EnumRisikoKategorie.BERUFSUNFAEHIGKEIT:
                    Berufserwerbsunfaehigkeit frmBerufserwerbsunfaehigkeit = new Berufserwerbsunfaehigkeit(true, true);
                    frmBerufserwerbsunfaehigkeit.ShowDialog();
                    break;
                case EnumRisikoKategorie.KRANKENTAGEGELD:
                    Krankentagegeld frmKrankentagegeld = new Krankentagegeld();
                    frmKrankentagegeld.ShowDialog();
                    break;
                case EnumRisikoKategorie.PFLEGEFALL:
                    Pflegefalls frmPflegefalls = new Pflegefalls();
                    frmPflegefalls.ShowDialog();
                    break;
                case EnumRisikoKategorie.SCHWEREKRANKHEITEN:
                    SchwereKrankheiten frmSchwereKrankheiten = new SchwereKrankheiten();
                    frmSchwereKrankheiten.ShowDialog();
                    break;
                case EnumRisikoKategorie.UNFALL:
                    Unfall frmUnfall = new Unfall();
                    frmUnfall.ShowDialog();
                    break;
                case EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN:
                    Grundfaehigkeit frmGrundfaehigkeit = new Grundfaehigkeit();
                    frmGrundfaehigkeit.ShowDialog();
                    break;
                default:
                    break;
            }
        }
        /// <summary>
        /// Uses the row the user last activated, by click or keyboard, as the selection.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            // With no active row the form simply stays open, so pressing OK does nothing.
            if (gridAbsicherungsbedarf.ActiveRow == null)
                return;
            KeyValuePairJN<Enum, string> RisikoAngebote = (KeyValuePairJN<Enum, string>)gridAbsicherungsbedarf.ActiveRow.ListObject;
            EnumRisikoKategorie enumRisikoKategorie = (EnumRisikoKategorie)RisikoAngebote.Key;
            // From here on this matches the double-click handler: close first, then open the
            // dialog for the key.
            Close();

            setEnumRisikoKategorieClickRisiken(enumRisikoKategorie);
            
        }
    }
}
