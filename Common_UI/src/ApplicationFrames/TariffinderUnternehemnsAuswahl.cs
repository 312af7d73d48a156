/*
 * Lets the user switch the tariff finder on or off and pick, per provider and per product type,
 * which tariffs are in the selection, working on a copy of the config's "Firma" table bound to a
 * grid. The constructor snapshots the activation setting and copies the table; fillGUI then binds
 * the grid, hides cells for products a provider does not offer, and derives the per-row "alle
 * Produkte" column and the five global checkboxes. Grid edits and the global checkboxes keep each
 * other in sync through setAlleTarifeInAuswahl, setGlobalCheckBoxes and setCheckAll. The updating
 * flag stops checkbox handlers from re-firing while boxes are set in code. The activation radio
 * writes the setting at once; OK copies the working table back and writes it to XML, while Cancel
 * restores the snapshot.
 */
using System;
using Common_Core.UserConfig;
using System.Data;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinGrid;
using Common_Base.Config;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Common_UI.ApplicationFrames
{

    /// <summary>
    /// TariffinderUnternehemnsAuswahl
    /// </summary>
    public partial class TariffinderUnternehemnsAuswahl : UIDetailmasken
    {

        /// <summary>
        /// Activation state when the dialog opened. Cancel writes it back because the radio handler
        /// changes the live setting on every toggle.
        /// </summary>
        private readonly bool istTariffinderAktiv_Old;
        /// <summary>
        /// Working copy of the provider table bound to the grid. Edits to bound cells land here and
        /// reach the config table only when OK copies them over; Cancel simply drops them.
        /// </summary>
        private readonly DataTable firmenTable;
        /// <summary>
        /// Reentrancy guard: true while code sets the global checkboxes, so their CheckedChanged
        /// handlers return at once instead of rewriting every grid row.
        /// </summary>
        private bool updating = false;

        /// <summary>
        /// Konstruktor
        /// </summary>
        public TariffinderUnternehemnsAuswahl(bool aktivierungEnabled)
            : base()
        {
            InitializeComponent();
            this.registerKeyEventHandler(this);
            setVisualStyle();
            // Snapshot taken before fillGUI sets the radio buttons, because that fires the handler
            // that writes this setting.
            this.istTariffinderAktiv_Old = UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv();
            // Copy() keeps grid edits out of the shared table until btnOk_Click copies them back
            // by index.
            this.firmenTable = UserConfigManager.getInstance().getTariffinderTarife().Tables["Firma"].Copy();
            // The parameter disables only the activation group; the grid and checkboxes follow the
            // radio state instead.
            this.grpAktivierung.Enabled = aktivierungEnabled;
            this.fillGUI();
        }

        /// <summary>
        /// Binds and formats the grid and derives the initial check states. The named columns must
        /// exist in the table, and the Unternehmen…Tarife flags must hold bool values because they
        /// are cast directly.
        /// </summary>
        private void fillGUI()
        {
            // Setting these fires rdbTariffinderAktivierenJa_CheckedChanged, which writes the same
            // value back to the setting.
            this.rdbTariffinderAktivierenJa.Checked = UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv();
            this.rdbTariffinderAktivierenNein.Checked = !UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv();

            this.ultraGrid1.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkAlleTarife.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkBasisrente.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkBAV.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkRiester.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkPrivat.Enabled = rdbTariffinderAktivierenJa.Checked;

            // Sorting by provider name ascending (false = not descending) changes only the grid's
            // display order, not the row order of firmenTable that the OK copy relies on.
            this.ultraGrid1.DataSource = this.firmenTable;
            this.ultraGrid1.DisplayLayout.Bands[0].SortedColumns.Add("Unternehmen", false);

            // The Unternehmen…Tarife columns say whether a provider offers that product. They are
            // hidden but read everywhere to decide which selection cells count.
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["Firmenschluessel"].Hidden = true;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["UnternehmenHatBasisrenteTarife"].Hidden = true;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["UnternehmenHatRiesterTarife"].Hidden = true;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["UnternehmenHatBAVTarife"].Hidden = true;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["UnternehmenHatPrivateRenteTarife"].Hidden = true;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["Homepagelink"].Hidden = true;

            // The provider name is read-only; only the selection columns are editable.
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["Unternehmen"].CellActivation = Activation.Disabled;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["Unternehmen"].Header.Caption = "Anbieter";
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["Unternehmen"].Width = 220;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["BasisrenteInAuswahl"].Header.Caption = "Basisrente";
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["BasisrenteInAuswahl"].Width = 73;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["RiesterInAuswahl"].Header.Caption = "Riester-Rente";
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["RiesterInAuswahl"].Width = 91;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["BAVInAuswahl"].Header.Caption = "bAV - Direktversicherung";
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["BAVInAuswahl"].Width = 150;
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["PrivateRenteInAuswahl"].Header.Caption = "private Rente";
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["PrivateRenteInAuswahl"].Width = 87;

            // An unbound column inserted right after the provider column. It is not in
            // firmenTable, so its values live only in the grid and are never saved.
            this.ultraGrid1.DisplayLayout.Bands[0].Columns.Insert(this.ultraGrid1.DisplayLayout.Bands[0].Columns["Unternehmen"].Index + 1, "AlleTarifeInAuswahl");
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["AlleTarifeInAuswahl"].DataType = typeof(bool);
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["AlleTarifeInAuswahl"].Header.Caption = "alle Produkte";
            this.ultraGrid1.DisplayLayout.Bands[0].Columns["AlleTarifeInAuswahl"].Width = 87;

            // For each row, a product the provider does not offer gets its selection cell hidden
            // and forced to false, so it stays unselected and cannot be ticked.
            for (int i = 0; i < this.ultraGrid1.Rows.Count; i++)
            {
                bool value = (bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBasisrenteTarife"].Value;
                if (!value)
                {
                    this.ultraGrid1.Rows[i].Cells["BasisrenteInAuswahl"].Hidden = true;
                    this.ultraGrid1.Rows[i].Cells["BasisrenteInAuswahl"].Value = false;
                }
                value = (bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatRiesterTarife"].Value;
                if (!value)
                {
                    this.ultraGrid1.Rows[i].Cells["RiesterInAuswahl"].Hidden = true;
                    this.ultraGrid1.Rows[i].Cells["RiesterInAuswahl"].Value = false;
                }
                value = (bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBAVTarife"].Value;
                if (!value)
                {
                    this.ultraGrid1.Rows[i].Cells["BAVInAuswahl"].Hidden = true;
                    this.ultraGrid1.Rows[i].Cells["BAVInAuswahl"].Value = false;
                }
                value = (bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatPrivateRenteTarife"].Value;
                if (!value)
                {
                    this.ultraGrid1.Rows[i].Cells["PrivateRenteInAuswahl"].Hidden = true;
                    this.ultraGrid1.Rows[i].Cells["PrivateRenteInAuswahl"].Value = false;
                }

                // The row's "alle Produkte" value is derived only after the forcing above, since
                // it reads the offered cells' values.
                this.setAlleTarifeInAuswahl(i);

            }

            // Initialises the five global boxes from the grid state built above.
            this.setGlobalCheckBoxes();

        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // Reads the live setting, which the radio handler has already updated to the dialog's
            // current choice.
            if (UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
            {
                // When the finder is active, at least one offered tariff of any provider must be
                // ticked before the dialog may close.
                if (this.isOneTarifChecked())
                {
                    // Copies cell by cell, using the same row and column index, from the working
                    // table into the config table. This relies on the copy keeping the source's
                    // rows and columns in order; the "alle" column lives only in the grid and is
                    // not copied.
                    for (int i = 0; i < this.firmenTable.Rows.Count; i++)
                    {
                        DataRow targetRow = UserConfigManager.getInstance().getTariffinderTarife().Tables["Firma"].Rows[i];
                        for (int j = 0; j < this.firmenTable.Columns.Count; j++)
                        {
                            targetRow[j] = this.firmenTable.Rows[i].ItemArray[j];
                        }
                    }
                    // Persists the whole Firma table to Firmenschluessel.xml under the common
                    // config path.
                    UserConfigManager.getInstance().getTariffinderTarife().Tables["Firma"].WriteXml(ConfigManager.getInstance().getApplicationSettings().getCommonPathConfig() + "Firmenschluessel.xml");
                    this.DialogResult = System.Windows.Forms.DialogResult.OK;
                    this.Close();
                }
                else
                {
                    // Tells the user that at least one tariff of a provider must be selected. The
                    // dialog stays open.
                    CustomMessageBox msg = new CustomMessageBox("Es muss mindestens ein Tarif eines Anbieters ausgewählt sein!", "Hinweis");
                    msg.ShowDialog();
                }
            }
            else
            {
                // If the finder is deactivated, the dialog closes with OK without copying, so the
                // grid selections are discarded.
                this.DialogResult = System.Windows.Forms.DialogResult.OK;
                this.Close();
            }
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            // Restores the activation setting, because the radio handler wrote every toggle
            // straight into it. Grid edits vanish with the working copy.
            UserConfigManager.getInstance().getCustomSettings().setIstTariffinderAktiv(this.istTariffinderAktiv_Old);
            this.Close();
        }

        /// <summary>
        /// Only the "ja" button has a handler. Both buttons share grpAktivierung, so checking
        /// "nein" unchecks "ja" and also lands here.
        /// </summary>
        private void rdbTariffinderAktivierenJa_CheckedChanged(object sender, EventArgs e)
        {
            UserConfigManager.getInstance().getCustomSettings().setIstTariffinderAktiv(this.rdbTariffinderAktivierenJa.Checked);
            this.ultraGrid1.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkAlleTarife.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkBasisrente.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkBAV.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkRiester.Enabled = rdbTariffinderAktivierenJa.Checked;
            this.chkPrivat.Enabled = rdbTariffinderAktivierenJa.Checked;
        }

        /// <summary>
        /// The new state of the edited cell is taken from its Text via bool.Parse, not its Value,
        /// because during CellChange the edit is not yet committed. The text must read True or
        /// False.
        /// </summary>
        private void ultraGrid1_CellChange(object sender, CellEventArgs e)
        {
            UltraGridRow row = e.Cell.Row;
            // Editing the per-row "alle Produkte" cell fans out to that row's product cells.
            if (e.Cell.Column.Key == "AlleTarifeInAuswahl")
            {
                // Ticking it selects only the products the provider offers; unoffered cells stay
                // false.
                if (bool.Parse(e.Cell.Text))
                {
                    if ((bool)row.Cells["UnternehmenHatBasisrenteTarife"].Value)
                    {
                        row.Cells["BasisrenteInAuswahl"].Value = true;
                    }
                    if ((bool)row.Cells["UnternehmenHatRiesterTarife"].Value)
                    {
                        row.Cells["RiesterInAuswahl"].Value = true;
                    }
                    if ((bool)row.Cells["UnternehmenHatBAVTarife"].Value)
                    {
                        row.Cells["BAVInAuswahl"].Value = true;
                    }
                    if ((bool)row.Cells["UnternehmenHatPrivateRenteTarife"].Value)
                    {
                        row.Cells["PrivateRenteInAuswahl"].Value = true;
                    }
                }
                else
                {
                    // Unticking clears all four; unoffered cells are already false, so this leaves
                    // them unchanged.
                    row.Cells["BasisrenteInAuswahl"].Value = false;
                    row.Cells["RiesterInAuswahl"].Value = false;
                    row.Cells["BAVInAuswahl"].Value = false;
                    row.Cells["PrivateRenteInAuswahl"].Value = false;
                }
            }
            else
            {                   
                    // An unoffered product counts as true so it cannot block "alle". Example: a
                    // provider offers only Basisrente and Riester, with Basisrente ticked and
                    // Riester unticked, so hatRiesterTarife is false and "alle" becomes false;
                    // ticking Riester makes all four true.
                    bool hatBasisrente = true;
                    if ((bool)row.Cells["UnternehmenHatBasisrenteTarife"].Value)
                    {
                        hatBasisrente =  bool.Parse(row.Cells["BasisrenteInAuswahl"].Text);
                    }

                    bool hatRiesterTarife = true;
                    if ((bool)row.Cells["UnternehmenHatRiesterTarife"].Value)
                    {
                        hatRiesterTarife =  bool.Parse(row.Cells["RiesterInAuswahl"].Text);
                    }

                    bool hatBAVTarife = true;
                    if ((bool)row.Cells["UnternehmenHatBAVTarife"].Value)
                    {
                        hatBAVTarife =  bool.Parse(row.Cells["BAVInAuswahl"].Text);
                    }

                    bool hatPrivateTarife = true;
                    if ((bool)row.Cells["UnternehmenHatPrivateRenteTarife"].Value)
                    {
                        hatPrivateTarife =  bool.Parse(row.Cells["PrivateRenteInAuswahl"].Text);
                    }

                    if (hatBasisrente && hatRiesterTarife && hatBAVTarife && hatPrivateTarife)
                    {
                        row.Cells["AlleTarifeInAuswahl"].Value = true;
                    }
                    else
                    {
                        row.Cells["AlleTarifeInAuswahl"].Value = false;
                    }
            }
            // Any cell edit may change whether a whole product column is selected, so the global
            // boxes are recomputed.
            this.setGlobalCheckBoxes();
        }

        private void chkAlleTarife_CheckedChanged(object sender, EventArgs e)
        {
            // Skips the fan-out when code, not the user, changed this box.
            if (this.updating)
            {
                return;
            }
            // Checked selects every offered product in every row and sets the row's "alle";
            // unchecked clears all five cells of every row.
            for (int i = 0; i < this.ultraGrid1.Rows.Count; i++)
            {
                if (this.chkAlleTarife.Checked)
                {
                    if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBasisrenteTarife"].Value)
                    {
                        this.ultraGrid1.Rows[i].Cells["BasisrenteInAuswahl"].Value = true;
                    }
                    if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatRiesterTarife"].Value)
                    {
                        this.ultraGrid1.Rows[i].Cells["RiesterInAuswahl"].Value = true;
                    }
                    if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBAVTarife"].Value)
                    {
                        this.ultraGrid1.Rows[i].Cells["BAVInAuswahl"].Value = true;
                    }
                    if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatPrivateRenteTarife"].Value)
                    {
                        this.ultraGrid1.Rows[i].Cells["PrivateRenteInAuswahl"].Value = true;
                    }
                    this.ultraGrid1.Rows[i].Cells["AlleTarifeInAuswahl"].Value = true;
                }
                else
                {
                    this.ultraGrid1.Rows[i].Cells["BasisrenteInAuswahl"].Value = false;
                    this.ultraGrid1.Rows[i].Cells["RiesterInAuswahl"].Value = false;
                    this.ultraGrid1.Rows[i].Cells["BAVInAuswahl"].Value = false;
                    this.ultraGrid1.Rows[i].Cells["PrivateRenteInAuswahl"].Value = false;
                    this.ultraGrid1.Rows[i].Cells["AlleTarifeInAuswahl"].Value = false;
                }
            }
            // The four product boxes are set under the guard so their handlers do not loop over
            // the rows again; the rows are already updated above.
            this.updating = true;
            this.chkBasisrente.Checked = this.chkAlleTarife.Checked;
            this.chkRiester.Checked = this.chkAlleTarife.Checked;
            this.chkBAV.Checked = this.chkAlleTarife.Checked;
            this.chkPrivat.Checked = this.chkAlleTarife.Checked;
            this.updating = false;

        }

        /// <summary>
        /// Derives each product box from the grid: it is checked only when every provider offering
        /// that product has it ticked. The "alle" box is checked only when all four product boxes
        /// are.
        /// </summary>
        private void setGlobalCheckBoxes()
        {
            // The guard stays set for the whole method, so setting the five boxes triggers no row
            // updates.
            this.updating = true;
            IListJN<bool> basisrenteList = new ListJN<bool>();
            IListJN<bool> riesterList = new ListJN<bool>();
            IListJN<bool> bavList = new ListJN<bool>();
            IListJN<bool> privateList = new ListJN<bool>();

            // Only rows whose provider offers the product contribute, so unoffered, forced-false
            // cells do not uncheck a global box.
            for (int i = 0; i < this.ultraGrid1.Rows.Count; i++)
            {
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBasisrenteTarife"].Value)
                {
                    basisrenteList.add(bool.Parse(this.ultraGrid1.Rows[i].Cells["BasisrenteInAuswahl"].Text));
                }
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatRiesterTarife"].Value)
                {
                    riesterList.add(bool.Parse(this.ultraGrid1.Rows[i].Cells["RiesterInAuswahl"].Text));
                }
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBAVTarife"].Value)
                {
                    bavList.add(bool.Parse(this.ultraGrid1.Rows[i].Cells["BAVInAuswahl"].Text));
                }
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatPrivateRenteTarife"].Value)
                {
                    privateList.add(bool.Parse(this.ultraGrid1.Rows[i].Cells["PrivateRenteInAuswahl"].Text));
                }

            }

            // getIndex(…, false) finds the first unticked entry, and -1 means none. Example:
            // Riester selections true, false, true give index 1, so chkRiester is unchecked. An
            // empty list, where no provider offers the product, gives -1 and a checked box.
            int idxBasisrenteList = this.getIndex(basisrenteList, false);
            int idxRiesterList = this.getIndex(riesterList, false);
            int idxBavList = this.getIndex(bavList, false);
            int idxPrivateList = this.getIndex(privateList, false);

            this.chkBasisrente.Checked = idxBasisrenteList == -1;
            this.chkRiester.Checked = idxRiesterList == -1;
            this.chkBAV.Checked = idxBavList == -1;
            this.chkPrivat.Checked = idxPrivateList == -1;

            if (this.chkBasisrente.Checked && this.chkRiester.Checked && this.chkBAV.Checked && this.chkPrivat.Checked)
            {
                this.chkAlleTarife.Checked = true;
            }
            else
            {
                this.chkAlleTarife.Checked = false;
            }
            this.updating = false;
        }

        /// <summary>
        /// Applies this box to every provider that offers Basisrente, then re-derives each row's
        /// "alle" and the "alle" box.
        /// </summary>
        private void chkBasisrente_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating)
            {
                return;
            }
            for (int i = 0; i < this.ultraGrid1.Rows.Count; i++)
            {
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBasisrenteTarife"].Value)
                {
                    this.ultraGrid1.Rows[i].Cells["BasisrenteInAuswahl"].Value = this.chkBasisrente.Checked;
                }
                // Runs for every row so "alle" reflects the change even where the provider has no
                // Basisrente.
                this.setAlleTarifeInAuswahl(i);
            }
            // The "alle" box is derived from the four product boxes rather than by rescanning the
            // grid.
            this.setCheckAll();
        }

        /// <summary>
        /// Same pattern as chkBasisrente_CheckedChanged for the Riester column.
        /// </summary>
        private void chkRiester_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating)
            {
                return;
            }
            for (int i = 0; i < this.ultraGrid1.Rows.Count; i++)
            {
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatRiesterTarife"].Value)
                {
                    this.ultraGrid1.Rows[i].Cells["RiesterInAuswahl"].Value = this.chkRiester.Checked;
                }
                this.setAlleTarifeInAuswahl(i);
            }
            this.setCheckAll();
        }

        /// <summary>
        /// Same pattern as chkBasisrente_CheckedChanged for the bAV column.
        /// </summary>
        private void chkBAV_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating)
            {
                return;
            }
            for (int i = 0; i < this.ultraGrid1.Rows.Count; i++)
            {
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBAVTarife"].Value)
                {
                    this.ultraGrid1.Rows[i].Cells["BAVInAuswahl"].Value = this.chkBAV.Checked;
                }
                this.setAlleTarifeInAuswahl(i);
            }
            this.setCheckAll();
        }

        /// <summary>
        /// Same pattern as chkBasisrente_CheckedChanged for the private-pension column.
        /// </summary>
        private void chkPrivat_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating)
            {
                return;
            }
            for (int i = 0; i < this.ultraGrid1.Rows.Count; i++)
            {
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatPrivateRenteTarife"].Value)
                {
                    this.ultraGrid1.Rows[i].Cells["PrivateRenteInAuswahl"].Value = this.chkPrivat.Checked;
                }
                this.setAlleTarifeInAuswahl(i);
            }
            this.setCheckAll();
        }

        /// <summary>
        /// Sets a row's "alle Produkte" to true when every offered product is ticked, with
        /// unoffered ones counting as true. It reads Value rather than Text, because its callers
        /// run after values were set in code, not during a user edit.
        /// </summary>
        private void setAlleTarifeInAuswahl(int rowIndex)
        {
            bool hatBasisrente = true;
            if ((bool)this.ultraGrid1.Rows[rowIndex].Cells["UnternehmenHatBasisrenteTarife"].Value)
            {
                hatBasisrente = (bool)this.ultraGrid1.Rows[rowIndex].Cells["BasisrenteInAuswahl"].Value;
            }

            bool hatRiesterTarife = true;
            if ((bool)this.ultraGrid1.Rows[rowIndex].Cells["UnternehmenHatRiesterTarife"].Value)
            {
                hatRiesterTarife = (bool)this.ultraGrid1.Rows[rowIndex].Cells["RiesterInAuswahl"].Value;
            }

            bool hatBAVTarife = true;
            if ((bool)this.ultraGrid1.Rows[rowIndex].Cells["UnternehmenHatBAVTarife"].Value)
            {
                hatBAVTarife = (bool)this.ultraGrid1.Rows[rowIndex].Cells["BAVInAuswahl"].Value;
            }

            bool hatPrivateTarife = true;
            if ((bool)this.ultraGrid1.Rows[rowIndex].Cells["UnternehmenHatPrivateRenteTarife"].Value)
            {
                hatPrivateTarife = (bool)this.ultraGrid1.Rows[rowIndex].Cells["PrivateRenteInAuswahl"].Value;
            }
            if (hatBasisrente && hatRiesterTarife && hatBAVTarife && hatPrivateTarife)
            {
                this.ultraGrid1.Rows[rowIndex].Cells["AlleTarifeInAuswahl"].Value = true;
            }
            else
            {
                this.ultraGrid1.Rows[rowIndex].Cells["AlleTarifeInAuswahl"].Value = false;
            }
        }

        /// <summary>
        /// Sets the "alle" box from the four product boxes under the guard. Without the guard,
        /// unchecking it here would fire its handler and clear every selection in the grid.
        /// </summary>
        private void setCheckAll()
        {
            this.updating = true;
            if (this.chkBasisrente.Checked && this.chkRiester.Checked && this.chkBAV.Checked && this.chkPrivat.Checked)
            {
                this.chkAlleTarife.Checked = true;
            }
            else
            {
                this.chkAlleTarife.Checked = false;
            }
            this.updating = false;
        }

        /// <summary>
        /// Returns true when at least one offered product of any provider is ticked. It returns
        /// false for an empty grid or when nothing is ticked.
        /// </summary>
        private bool isOneTarifChecked()
        {
            IListJN<bool> basisrenteList = new ListJN<bool>();
            IListJN<bool> riesterList = new ListJN<bool>();
            IListJN<bool> bavList = new ListJN<bool>();
            IListJN<bool> privateList = new ListJN<bool>();

            for (int i = 0; i < this.ultraGrid1.Rows.Count; i++)
            {
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBasisrenteTarife"].Value)
                {
                    basisrenteList.add(bool.Parse(this.ultraGrid1.Rows[i].Cells["BasisrenteInAuswahl"].Text));
                }
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatRiesterTarife"].Value)
                {
                    riesterList.add(bool.Parse(this.ultraGrid1.Rows[i].Cells["RiesterInAuswahl"].Text));
                }
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatBAVTarife"].Value)
                {
                    bavList.add(bool.Parse(this.ultraGrid1.Rows[i].Cells["BAVInAuswahl"].Text));
                }
                if ((bool)this.ultraGrid1.Rows[i].Cells["UnternehmenHatPrivateRenteTarife"].Value)
                {
                    privateList.add(bool.Parse(this.ultraGrid1.Rows[i].Cells["PrivateRenteInAuswahl"].Text));
                }

            }
            // getIndex(…, true) finds the first ticked entry; -1 for all four lists means nothing
            // is selected anywhere.
            int idxBasisrenteList = this.getIndex(basisrenteList, true);
            int idxRiesterList = this.getIndex(riesterList, true);
            int idxBavList = this.getIndex(bavList, true);
            int idxPrivateList = this.getIndex(privateList, true);

            return (idxBasisrenteList != -1 || idxRiesterList != -1 || idxBavList != -1 || idxPrivateList != -1);

        }


        /// <summary>
        /// Linear search returning the position of the first entry equal to compare, or -1 if there
        /// is none or the list is empty. Callers only test the result against -1.
        /// </summary>
        private int getIndex(IListJN<bool> list, bool compare)
        {
            int ret = -1;
            for (int i = 0; i < list.size(); i++)
            {
                if (list.get(i) == compare)
                {
                    ret = i;
                    break;
                }
            }
            return ret;
        }

    }
}
