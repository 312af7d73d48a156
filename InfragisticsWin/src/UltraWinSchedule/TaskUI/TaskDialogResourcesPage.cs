/*
 * Shows a task's resources as a one-column grid page inside a task dialog and lets the user edit
 * them. InitDialog must run first. It records the task's current resource names, binds those names
 * to the grid, and then applies localized captions and the edit permissions from the task's
 * resolved settings for the Owners field. Grid events offer visible, assigned owners in a
 * drop-down list and delete a row whose cell is left empty. UpdateTask writes the rows back to the
 * task, matching each name to a calendar owner or creating one, and restores the recorded names if
 * anything throws.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Text;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win.UltraWinSchedule.TaskUI;
using Infragistics.Win.UltraWinSchedule;
using Infragistics.Win.UltraWinGanttView;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.Misc;

namespace Infragistics.Win.UltraWinSchedule.TaskUI
{
    #region TaskDialogResourcesPage Class

    [ToolboxItem(false)]
    internal class TaskDialogResourcesPage : TaskDialogPageControl
    {
        #region Constructor

        public TaskDialogResourcesPage()
            : base()
        {
            this.InitializeComponent();
        }

        #endregion

        #region Private Methods

        private void InitializeLocalizableDialogStrings()
        {
            String resourcesCaption = Shared.SR.GetString("TaskDialog_lblResources");
            String resourceNameCaption = Shared.SR.GetString("TaskDialog_ResourceNameCaption");

            this.lblResources.Text = resourcesCaption;

            // The column is looked up by its data-table name, "Resource Name". Only its header
            // caption is localized, so the column key used elsewhere stays the same.
            this.gridResources.DisplayLayout.Bands[0].Columns["Resource Name"].Header.Caption = resourceNameCaption;
        }

        /// <summary>
        /// Builds one row per current resource, using the resolved name. It also fills
        /// initialOwnerNames, so InitDialog must create that list before calling this method.
        /// </summary>
        private DataTable GenerateDataTableOfResources(Task task)
        {
            DataTable table = new DataTable();
            table.Columns.Add("Resource Name", typeof(string));

            foreach (Owner owner in task.Resources)
            {
                table.Rows.Add(owner.NameResolved);
                this.initialOwnerNames.Add(owner.NameResolved);
            }
            // Marks the loaded rows as unchanged, so they form the baseline for later edits.
            table.AcceptChanges();

            return table;
        }

        /// <summary>
        /// Fills the value list that InitializeLayout attaches to the column. Owners flagged as
        /// unassigned are left out, so they can't be picked as resources.
        /// </summary>
        private void GenerateResourceNameValueList()
        {
            this.gridResources.DisplayLayout.ValueLists.Add("ResourceNameValueList");

            foreach (Owner owner in this.CalendarInfo.VisibleOwners)
            {
                if (owner.IsUnassigned)
                    continue;

                String resourceName = owner.NameResolved;
                this.gridResources.DisplayLayout.ValueLists["ResourceNameValueList"].ValueListItems.Add(resourceName);
            }
        }

        /// <summary>
        /// If task settings are disabled, the whole grid is disabled. Otherwise the Owners field's
        /// activation selects the grid's edit mode. Any other activation value leaves the settings
        /// made in InitDialog unchanged.
        /// </summary>
        private void InitializePropertiesOfChildControls()
        {
            if (!this.IsTaskSettingsEnabled)
            {
                this.gridResources.Enabled = false;
            }
            else
            {
                ResolvedTaskSettings taskSettings = this.CurrentTaskResolvedTaskSettings;

                Activation activation = taskSettings.GetCellActivation(TaskField.Owners);
                switch (activation)
                {
                    case Activation.AllowEdit:
                        {
                            // AllowUpdate is set to True here, so existing rows can be edited in
                            // place. New rows are still added through the template row.
                            this.gridResources.DisplayLayout.Override.AllowUpdate = DefaultableBoolean.True;
                            this.gridResources.DisplayLayout.Override.AllowAddNew = AllowAddNew.Yes;
                            break;
                        }
                    case Activation.ActivateOnly:
                        {
                            this.gridResources.DisplayLayout.Override.AllowUpdate = DefaultableBoolean.False;
                            this.gridResources.DisplayLayout.Override.AllowAddNew = AllowAddNew.No;
                            // With editing and adding turned off, cell selection is also switched
                            // off, so cells can be activated but not selected.
                            this.gridResources.DisplayLayout.Override.SelectTypeCell = SelectType.None;
                            break;
                        }
                    case Activation.Disabled:
                        {
                            this.gridResources.Enabled = false;
                            break;
                        }
                }
            }

            // Widens the label to fit its localized text plus three offsets. For example, measured
            // text 60 pixels wide gives a label width of 60 + 3 * 3 = 69.
            int labelXOffset = 3;
            System.Drawing.Size lblResourcesSize = TextRenderer.MeasureText(this.lblResources.Text, this.lblResources.Font);
            this.lblResources.Size = new System.Drawing.Size(lblResourcesSize.Width + 3 * labelXOffset, lblResourcesSize.Height);
        }

        /// <summary>
        /// Occurs when the UltraGrid has been initialized.
        /// </summary>
        private void gridResources_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // The value list must exist before the column below can point to it by key.
            this.GenerateResourceNameValueList();

            // DropDownList style limits the cell to the listed owner names.
            e.Layout.Bands[0].Columns["Resource Name"].Style = ColumnStyle.DropDownList;
            e.Layout.Bands[0].Columns["Resource Name"].ValueList = e.Layout.ValueLists["ResourceNameValueList"];
            e.Layout.Override.AllowUpdate = DefaultableBoolean.True;
        }

        /// <summary>
        /// Occurs after a cell has been made
        /// active.
        /// </summary>
        private void gridResources_AfterCellActivate(object sender, System.EventArgs e)
        {
            this.mostRecentlyEditedCell = this.gridResources.ActiveCell;
        }

        /// <summary>
        /// Occurs before a cell has been
        /// deactivated and gives an
        /// opportunity for the focus to be
        /// switched to another cell.
        /// </summary>
        private void gridResources_BeforeCellDeactivate(object sender, System.ComponentModel.CancelEventArgs e)
        {
            this.mostRecentlyEditedCell = this.gridResources.ActiveCell;

            // A cell left empty deletes its whole row at once, without a prompt, so blank entries
            // don't stay in the grid.
            if (mostRecentlyEditedCell.Text == string.Empty)
            {
                this.mostRecentlyEditedCell.Row.Delete(false/*displayprompt*/);
            }
        }

        /// <summary>
        /// Occurs when the system encounters
        /// an exception while trying to
        /// validate the data in a cell or row,
        /// or commit the changes to a
        /// particular cell or row. Can be used
        /// to suppress the system generated
        /// dialogs when an error occurs.
        /// </summary>
        private void gridResources_Error(object sender, ErrorEventArgs e)
        {
            // Cancelling suppresses the grid's own error dialog, so only this localized message is
            // shown.
            ShowError(Shared.SR.GetString("TaskDialog_InvalidResourceNameError"));
            e.Cancel = true;
        }

        /// <summary>
        /// Covers the case where focus leaves the grid entirely, which BeforeCellDeactivate may not
        /// catch. It uses the cell recorded by the activate and deactivate handlers.
        /// </summary>
        private void gridResources_Leave(object sender, EventArgs e)
        {
            if (this.mostRecentlyEditedCell != null && this.mostRecentlyEditedCell.Text == string.Empty)
            {
                this.mostRecentlyEditedCell.Row.Delete(false/*displayprompt*/);
            }
        }

        #endregion

        #region Internal Methods

        /// <summary>
        /// Order matters here. initialOwnerNames is created before the data table is built, and the
        /// activation settings are applied last. In the AllowEdit and ActivateOnly cases, they
        /// override the AllowAddNew value set here.
        /// </summary>
        internal override void InitDialog(TaskDialog dialog)
        {
            base.InitDialog(dialog);
            
            Task task = dialog.CurrentTask;
            CalendarInfo calInfo = dialog.CalendarInfo;

            this.initialOwnerNames = new List<string>();
            this.gridResources.DataSource = this.GenerateDataTableOfResources(task);
            this.gridResources.DisplayLayout.Bands[0].Columns["Resource Name"].AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append;
            this.gridResources.DisplayLayout.Override.AllowAddNew = AllowAddNew.Yes | AllowAddNew.TemplateOnTop;

            this.InitializeLocalizableDialogStrings();
            this.InitializePropertiesOfChildControls();
        }

        /// <summary>
        /// Replaces the task's resources with the grid contents. It returns true on success. On
        /// failure it returns false and sets exception, and the task keeps its original resources.
        /// </summary>
        internal override bool UpdateTask(out Exception exception)
        {
            exception = null;
            this.CurrentTask.Resources.Clear();

            try
            {
                foreach (UltraGridRow row in this.gridResources.Rows)
                {
                    String name = row.Cells["Resource Name"].Text;

                    Owner owner = null;
                    // Matches on the resolved name, and the first owner with an equal name wins.
                    // Duplicate grid rows therefore add the same owner more than once.
                    foreach (Owner possibleOwner in this.CalendarInfo.Owners)
                    {
                        if (possibleOwner.NameResolved == name)
                        {
                            owner = possibleOwner;
                            break;
                        }
                    }

                    if (owner == null)
                    {
                        // An empty row only reaches this point when no owner has an empty resolved
                        // name. Such rows are skipped, not turned into owners.
                        if (name == String.Empty)
                            continue;

                        // An unknown name becomes a new owner, which is added to the calendar's
                        // owners before it is linked to the task.
                        owner = new Owner(name);
                        owner.Name = name;
                        this.CalendarInfo.Owners.AddOwnerHelper(owner);
                    }

                    this.CurrentTask.Resources.Add(owner);
                }
            }
            catch (Exception)
            {

                // Rollback rebuilds only the task's resource list from the recorded names. Owners
                // already added to CalendarInfo.Owners during the loop are not removed, and
                // recorded names that the indexer cannot resolve are skipped.
                this.CurrentTask.Resources.Clear();
                foreach (String initialOwnerName in this.initialOwnerNames)
                {
                    Owner owner = this.CalendarInfo.Owners[initialOwnerName];
                    if (owner != null)
                    {
                        this.CurrentTask.Resources.Add(owner);
                    }
                }
                exception = new InvalidOperationException(Shared.SR.GetString("TaskDialog_InvalidOwnerError")); 

                return false;
            }
            return true;
        }

        #endregion

        #region Private Data Members

        /// <summary>
        /// Set whenever a cell is activated or about to be deactivated. Leave reads it to find the
        /// last edited row.
        /// </summary>
        private UltraGridCell mostRecentlyEditedCell;
        /// <summary>
        /// Holds the resolved names of the task's resources at load time. UpdateTask uses it to
        /// restore them if writing back fails.
        /// </summary>
        private List<String> initialOwnerNames;

        #endregion

        #region Disposal/Component Designer-written Code

        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Places the label above the grid and wires up the grid events. BeginInit and EndInit
        /// bracket the grid setup so its properties are applied together.
        /// </summary>
        private void InitializeComponent()
        {
            this.gridResources = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.lblResources = new Infragistics.Win.Misc.UltraLabel();

            ((System.ComponentModel.ISupportInitialize)(this.gridResources)).BeginInit();
            this.SuspendLayout();
            
            // 
            // gridResources
            // 
            this.gridResources.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            this.gridResources.Location = new System.Drawing.Point(17, 25);
            this.gridResources.Name = "gridResources";
            this.gridResources.Size = new System.Drawing.Size(600, 224);
            this.gridResources.TabIndex = 34;
            this.gridResources.Error += new Infragistics.Win.UltraWinGrid.ErrorEventHandler(this.gridResources_Error);
            this.gridResources.BeforeCellDeactivate += new System.ComponentModel.CancelEventHandler(this.gridResources_BeforeCellDeactivate);
            this.gridResources.AfterCellActivate += new System.EventHandler(this.gridResources_AfterCellActivate);
            this.gridResources.Leave += new System.EventHandler(this.gridResources_Leave);
            this.gridResources.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.gridResources_InitializeLayout);
            // 
            // lblResources
            // 
            this.lblResources.Location = new System.Drawing.Point(17, 11);
            this.lblResources.Name = "lblResources";
            this.lblResources.Size = new System.Drawing.Size(79, 17);
            this.lblResources.TabIndex = 33;
            this.lblResources.Text = "Resources:";
            // 
            // TaskDialogResourcesPage
            // 
            this.Controls.Add(this.gridResources);
            this.Controls.Add(this.lblResources);
            this.Name = "TaskDialogResourcesPage";
            this.Size = new System.Drawing.Size(630, 260);

            ((System.ComponentModel.ISupportInitialize)(this.gridResources)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.UltraWinGrid.UltraGrid gridResources;
        private Infragistics.Win.Misc.UltraLabel lblResources;

        #endregion
    }
    #endregion
}
