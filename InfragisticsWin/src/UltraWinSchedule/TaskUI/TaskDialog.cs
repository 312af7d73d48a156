using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;

using Infragistics.Shared;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;

namespace Infragistics.Win.UltraWinSchedule.TaskUI
{
    /// <summary>
    /// TaskDialog is used to modify an existing Task instance or to create a new one
    /// </summary>
    /// <remarks>
    /// This class constructs a working copy of the task to use within the UI.  This can be used to
    /// update existing tasks or create new tasks.
    /// </remarks>
    public partial class TaskDialog : Form
    {
        #region Member Variables

        // Task we are modifying
        private Task currentTask = null;

        // Existing Task parameter -- we need to save this for system consistency
        private Task existingTask = null;

        private Infragistics.Win.UltraWinGanttView.UltraGanttView ganttViewControl = null;

        private bool hasDurationValidationFailed = false;
        private bool isValidatingDuration = false;
        #endregion //Member Variables

        #region Constructor(s)

        /// <summary>
        /// Initializes a new instance of the dialog.
        /// </summary>
        /// <param name="task">Task to modify, or null to create a new task</param>
        /// <param name="parentTasksCollection">Parent tasks collection for the current task</param>
        ///	<param name="ganttView">Gantt View the task resides within</param>
        public TaskDialog(Task task, TasksCollection parentTasksCollection, Infragistics.Win.UltraWinGanttView.UltraGanttView ganttView)
        {
            if (null == ganttView)
            {
                throw new ArgumentNullException("ganttView");
            }

            this.ganttViewControl = ganttView;

            // Initialize the UI
            this.InitializeComponent();

            // Set our active instance of the unmodified task
            this.existingTask = task;

            UltraCalendarInfo calendarInfo = ganttView.CalendarInfo;

            // A new task takes the gantt view's Project. An existing task passes null here.
            Project projectToUse = (null == this.existingTask) ? this.ganttViewControl.Project : null;

            // A new task starts with the length of one primary timeline interval. An existing task
            // passes zero, and its real duration comes from InitializeFrom below.
            TimeSpan initialDurationIfContructingNewTask = (null != this.existingTask) ? TimeSpan.Zero : ganttView.TimelineSettings.PrimaryInterval.NormalSpan;

            this.currentTask = new Task(this.existingTask, parentTasksCollection, projectToUse, initialDurationIfContructingNewTask);

            // This runs after construction and copies the existing task's values into the working
            // copy. Edits touch only currentTask until OK succeeds.
            Task.InitializeFrom(this.existingTask, ref this.currentTask, calendarInfo);

            // Initialize dialog specific strings/fields
            this.InitializeLocalizableDialogStrings();

            // Initialize and position the shared controls
            this.InitializeSharedControls(this.currentTask);
            // This must follow InitializeLocalizableDialogStrings, because it measures the
            // localized label texts to place the editors.
            this.PositionSharedControls();

            // The pages are initialized after the shared controls hold the task's name and
            // duration, and before the first page is selected.
            this.taskInfoDialogGeneralPage.InitDialog(this);
            this.taskInfoDialogPredecessorsPage.InitDialog(this);
            this.taskInfoDialogResourcesPage.InitDialog(this);
            this.taskInfoDialogAdvancedPage.InitDialog(this);
            this.taskInfoDialogNotesPage.InitDialog(this);

            this.SelectPage(TaskDialogPage.General);

            // This is wired here rather than in InitializeComponent, after every page's
            // InitDialog, so OnDurationValidated only ever reaches pages that are already
            // initialized.
            this.txtEditorDuration.Validated += new System.EventHandler(this.txtEditorDuration_Validated);

            this.hasDurationValidationFailed = false;
        }

        #endregion //Constructor(s)

        #region Event Handlers

        /// <summary>
        /// Ensures the normalized string form is in sync with the actual TimeSpan value for a task.
        /// </summary>
        /// <param name="sender">Event sender</param>
        /// <param name="e">Event parameters</param>
        private void txtEditorDuration_Validated(object sender, EventArgs e)
        {
            // This handler sets CurrentTask.Duration, which resyncs the editor text. The flag
            // makes any nested Validated call during that return at once instead of converting and
            // notifying the pages a second time.
            if (this.isValidatingDuration)
            {
                return;
            }

            try
            {
                this.isValidatingDuration = true;

                UltraTextEditor uiElement = sender as UltraTextEditor;

                bool isValidConversion = false;
                object result = this.GetTimeSpanAndStringConversion(uiElement.Text, out isValidConversion);

                if (isValidConversion)
                {
                    TimeSpan duration = (TimeSpan)result;

                    // Push the value back into the model, this will ultimately sync up the TimeSpan and the string visible in the texteditor
                    this.CurrentTask.Duration = duration;
                }

                // After everything is done, notify all the pages so that they can validate parts of their UIs that may have changed in response to the
                // duration validation.
                List<TaskDialogPageControl> listPages = this.GetPages();
                // The pages are notified even when the text did not convert. In that case they
                // react to the unchanged CurrentTask.Duration.
                foreach (TaskDialogPageControl p in listPages)
                {
                    p.OnDurationValidated();
                }
            }
            finally
            {
                // The flag is cleared in finally so that an exception from the conversion or from
                // a page's OnDurationValidated cannot leave it set and silence every later
                // validation.
                this.isValidatingDuration = false;
            }
        }

        #endregion //Event Handlers

        #region Methods

        #region Internal/Private Methods

        /// <summary>
        /// The existing task being modified in this dialog.
        /// </summary>
        internal Task ExistingTask
        {
            get
            {
                return this.existingTask;
            }
        }

        /// <summary>
        /// The current task.
        /// </summary>
        internal Task CurrentTask
        {
            get
            {
                return this.currentTask;
            }
        }

        /// <summary>
        /// Shortcut to the project of the current task.
        /// </summary>	
        internal Project Project
        {
            get
            {
                // This also reads from the working copy and fails after Cancel.
                Project project = this.currentTask.Project;
                return project;
            }
        }

        /// <summary>
        /// Shortcut to the calendar info of the current task.
        /// </summary>	
        internal UltraCalendarInfo CalendarInfo
        {
            get
            {
                // This reads from the working copy and fails once Cancel has cleared it.
                UltraCalendarInfo calendarInfo = this.currentTask.CalendarInfo;
                return calendarInfo;
            }
        }

        /// <summary>
        /// New or modified task.  Will return null if user presses cancel.
        /// </summary>
        public Task Task
        {
            get
            {
                // Anything other than OK, including None after a failed update, yields null.
                // Callers therefore never see the working copy of a cancelled edit.
                if (DialogResult != DialogResult.OK)
                {
                    return null;
                }

                return this.currentTask;
            }
        }

        ///<summary>
        ///Returns the GanttView scoped to the dialog instance.
        ///</summary>
        ///<value>Local scoped UltraGanttView reference.</value>
        internal Infragistics.Win.UltraWinGanttView.UltraGanttView GanttView
        {
            get
            {
                return this.ganttViewControl;
            }
        }

        /// <summary>
        /// The order of this list is the order in which btnOK_Click updates the pages. The first
        /// page that fails stops the rest, so reordering changes which error is shown and which
        /// pages have already written to the working copy.
        /// </summary>
        internal List<TaskDialogPageControl> GetPages()
        {
            List<TaskDialogPageControl> list = new List<TaskDialogPageControl>();

            list.Add(this.taskInfoDialogAdvancedPage);
            list.Add(this.taskInfoDialogGeneralPage);
            list.Add(this.taskInfoDialogNotesPage);
            list.Add(this.taskInfoDialogPredecessorsPage);
            list.Add(this.taskInfoDialogResourcesPage);

            return list;
        }

        /// <summary>
        /// Builds the UI from the current/existing task
        /// </summary>
        /// <param name="task">Task instance to create UI against</param>
        private void InitializeSharedControls(Task task)
        {
            this.txtEditorName.Value = task.Name;

            bool isValidConversion = false;
            object temp = this.GetTimeSpanAndStringConversion(task.Duration, out isValidConversion);
            if (isValidConversion)
            {
                // If formatting yields an empty string, the duration editor keeps its designer
                // value.
                this.txtEditorDuration.Value = temp.ToString();
            }

            // If this is an existing summary task, the duration cannot be edited
            bool isSummary = ((null != this.existingTask) && this.existingTask.IsSummary);
            // A summary task's duration is not edited here. Only an existing task can be a
            // summary.
            if (isSummary)
            {
                this.txtEditorDuration.Enabled = false;
            }

            // If this is an existing task, validate activation rules are met
            if (null != this.existingTask)
            {
                // Activation rules come from the original task's resolved settings, not from the
                // working copy.
                Infragistics.Win.UltraWinGanttView.ResolvedTaskSettings resolvedSettings = this.ganttViewControl.GetResolvedTaskSettings(this.ExistingTask);   

                // If the task is disabled, disable all editing!
                if (false == resolvedSettings.Enabled)
                {
                    this.txtEditorName.Enabled = false;
                    this.txtEditorDuration.Enabled = false;

                    // Returning here skips the per-field activation checks, because both editors
                    // are already disabled.
                    return;
                }

                Infragistics.Win.UltraWinGrid.Activation activationForName = resolvedSettings.GetCellActivation(Infragistics.Win.UltraWinSchedule.TaskField.Name);
                Infragistics.Win.UltraWinGrid.Activation activationForDuration = resolvedSettings.GetCellActivation(Infragistics.Win.UltraWinSchedule.TaskField.Duration);

                // Activation values other than those listed leave the editor as it is.
                switch (activationForName)
                {
                    case Infragistics.Win.UltraWinGrid.Activation.ActivateOnly:
                    case Infragistics.Win.UltraWinGrid.Activation.NoEdit:
                        this.txtEditorName.ReadOnly = true;

                        break;
                    case Infragistics.Win.UltraWinGrid.Activation.Disabled:
                        this.txtEditorName.Enabled = false;

                        break;
                }

                switch (activationForDuration)
                {
                    case Infragistics.Win.UltraWinGrid.Activation.ActivateOnly:
                    case Infragistics.Win.UltraWinGrid.Activation.NoEdit:
                        this.txtEditorDuration.ReadOnly = true;

                        break;
                    case Infragistics.Win.UltraWinGrid.Activation.Disabled:
                        this.txtEditorDuration.Enabled = false;

                        break;
                }
            }
        }

        /// <summary>
        /// Updates the base model from the UI.  
        /// </summary>
        /// <returns>True if successful (updated or no change), False if exception occurred</returns>
        /// <param name="exception">Exception data when return is False</param>
        internal bool UpdateTask(out Exception exception)
        {
            exception = null;

            string error;
            bool isValidConversion = false;
            object temp = null;

            try
            {
                this.currentTask.Name = this.txtEditorName.Text;

                temp = this.GetTimeSpanAndStringConversion(this.txtEditorDuration.Text, out isValidConversion);
                if (isValidConversion)
                {
                    this.currentTask.Duration = (TimeSpan)temp;
                }
                else
                {
                    error = Shared.SR.GetString("Grid_Error_MessageBoxText_Generic", this.txtEditorDuration.Text, Shared.SR.GetString("TaskProxy_PropertyDisplayName_Task.Duration"));
                    // Focus moves to the duration editor before the throw, so the user lands on
                    // the bad value after dismissing the message.
                    this.txtEditorDuration.Focus();

                    // This is thrown and caught locally. Only TaskException becomes a false
                    // return; any other exception from setting Name or Duration propagates to the
                    // caller.
                    throw new TaskException(this.currentTask, error);
                }
            }
            catch (TaskException te)
            {
                exception = te;

                return false;
            }

            // No problems, return true
            return true;
        }

        #endregion //Internal/Private Methods

        #region Public Methods
        public void Show()
        {
            // This delegates to the overload that always throws.
            this.Show(null);
        }

        public void Show(IWin32Window owner)
        {
            // Both Show overloads hide Form.Show with new rather than override. A call made
            // through a Form reference still reaches the base method, which is why OnLoad checks
            // Modal as well.
            throw new NotSupportedException(SR.GetString("TaskDialog_ShowNotSupported"));
        }

        /// <summary>
        /// Enables/Disables a specific task property page
        /// </summary>
        /// <param name="dialogPage">Identifies the task property page to disable.</param>
        /// <param name="enabled">Set to true to enable a page or false to disable.</param>
        public void SetPageEnabledState(TaskDialogPage dialogPage, bool enabled)
        {
            UltraTab t = this.FromTabDialogPage(dialogPage);
            if (null != t)
            {
                t.Enabled = enabled;
            }
        }

        /// <summary>
        /// Shows or hides a specific task property page
        /// </summary>
        /// <param name="dialogPage">Identifies the task property page to show or hide.</param>
        /// <param name="visible">Set to true to show a page or false to hide.</param>
        public void SetPageVisibleState(TaskDialogPage dialogPage, bool visible)
        {
            UltraTab t = this.FromTabDialogPage(dialogPage);
            if (null != t)
            {
                t.Visible = visible;
            }
        }

        /// <summary>
        /// Selects the specified page in the dialog tab control.
        /// </summary>
        /// <param name="dialogPage">Page to select.</param>
        /// <returns>True if page was found and selected.</returns>
        public bool SelectPage(TaskDialogPage dialogPage)
        {
            UltraTab t = this.FromTabDialogPage(dialogPage);
            if (null == t)
            {
                return false;
            }

            // A hidden or disabled tab is never made active, and false is returned.
            if (!t.Visible || !t.Enabled)
            {
                return false;
            }

            this.TaskInformationTabControl.ActiveTab = t;
            this.TaskInformationTabControl.SelectedTab = t;

            // This reports whether the tab control actually took the tab, which can differ from
            // what was requested.
            return t.Active && t.Selected;
        }
        #endregion //Public Methods

        #region Private Methods

        private UltraTab FromTabDialogPage(TaskDialogPage dialogPage)
        {
            // The lookup relies on each tab Key matching the TaskDialogPage name exactly, for
            // example General or Notes, as set in the designer.
            int index = this.TaskInformationTabControl.Tabs.IndexOf(dialogPage.ToString());
            return this.TaskInformationTabControl.Tabs[index];
        }

        internal static DateTime GetValue(UltraCalendarCombo calendarCombo)
        {
            // A null combo or a null value ends as DateTime.MinValue, which callers get back for
            // "no date".
            object possibleDateTime = (null != calendarCombo) ? calendarCombo.Value : null;
            if (possibleDateTime is DateTime)
            {
                return (DateTime)possibleDateTime;
            }

            DateTime converted = DateTime.MinValue;
            string source = (possibleDateTime is string) ? possibleDateTime as string : String.Empty;

            // An empty string or a value that is not a string also returns MinValue, as does text
            // that DateTime.TryParse rejects under the current culture.
            if (String.IsNullOrEmpty(source))
            {
                return DateTime.MinValue;
            }

            if (DateTime.TryParse(source, out converted))
            {
                return converted;
            }

            return DateTime.MinValue;
        }

        /// <summary>
        /// Initializes strings for localization
        /// </summary>
        private void InitializeLocalizableDialogStrings()
        {
            // Tab Titles
            this.tabGeneralPageControl.Tab.Text = SR.GetString("TaskDialog_GeneralTab");
            this.tabPredecessorsPageControl.Tab.Text = SR.GetString("TaskDialog_PredecessorsTab");
            this.tabResourcesPageControl.Tab.Text = SR.GetString("TaskDialog_ResourcesTab");
            this.tabAdvancedPageControl.Tab.Text = SR.GetString("TaskDialog_AdvancedTab");
            this.tabNotesPageControl.Tab.Text = SR.GetString("TaskDialog_NotesTab");

            this.lblName.Text = SR.GetString("TasKDialog_lblName");
            this.lblDuration.Text = SR.GetString("TaskDialog_lblDuration");
            this.Text = SR.GetString("TaskDialog_Title");
            this.btnCancel.Text = SR.GetString("TaskDialog_BtnCancel");
            this.btnOK.Text = SR.GetString("TaskDialog_BtnOK");
        }

        /// <summary>
        /// Positions the shared name and duration controls according to their label texts.
        /// </summary>
        private void PositionSharedControls()
        {
            int initY = 17;
            int padY = 11;
            int initX = 7;
            int padX = 3;

            // The name label is placed at x = 17, y = 11. If it measures 40 pixels wide, the name
            // editor starts at 17 + 40 + 3 = 60, y = 7.
            this.lblName.Location = new Point(initY, padY);

            Size lablel = TextRenderer.MeasureText(this.lblName.Text, this.lblName.Font);
            this.lblName.Size = lablel;

            this.txtEditorName.Location = new Point(this.lblName.Location.X + this.lblName.Width + padX, initX);

            // Now setup the duration
            this.lblDuration.Location = new Point(this.txtEditorName.Location.X + this.txtEditorName.Width + 2 * padX, padY);
            Size sndLablel = TextRenderer.MeasureText(this.lblDuration.Text, this.lblDuration.Font);
            this.lblDuration.Size = sndLablel;

            this.txtEditorDuration.Location = new Point(this.lblDuration.Location.X + this.lblDuration.Width + padX, initX);
        }

        internal object GetTimeSpanAndStringConversion(object sourceVal, out bool isValidConversion)
        {
            isValidConversion = false;

            // When the duration editor has a DataFilter, this returns null and reports the
            // conversion as not valid. Every caller then treats the duration as invalid.
            if (null != this.txtEditorDuration.Editor.DataFilter)
            {
                return null;
            }

            // Determine the current values type
            Type currentType = (null != sourceVal) ? sourceVal.GetType() : null;
            Type targetType = null;

            if (typeof(TimeSpan) == currentType)
            {
                targetType = typeof(string);
            }
            else if (typeof(string) == currentType)
            {
                targetType = typeof(TimeSpan);
            }
            else
            {
                throw new InvalidOperationException("Error");
            }

            if (typeof(string) == targetType && typeof(TimeSpan) == currentType)
            {
                TimeSpan sourceValTemp = (TimeSpan)sourceVal;

                string converted = this.ConvertDurationTimeSpanValueToString(sourceValTemp);

                // An empty formatted string counts as a failed conversion.
                isValidConversion = (false == String.IsNullOrEmpty(converted));

                return converted;
            }
            else if (typeof(TimeSpan) == targetType && typeof(string) == currentType)
            {
                string sourceValTemp = sourceVal as string;

                TimeSpan converted = this.ConvertDurationStringValueToTimeSpan(sourceValTemp);

                // Parse signals failure with TimeSpan.MinValue, so that value can never be
                // accepted as a duration.
                isValidConversion = (TimeSpan.MinValue != converted);

                return converted;
            }

            return null;
        }

        private string ConvertDurationTimeSpanValueToString(TimeSpan value)
        {
            return Infragistics.Win.UltraWinSchedule.TimelineView.Design.TimeSpanTypeConverter.Format(value,
                Shared.SR.GetString("TimeSpanEditor_NoValueDisplayString"),
                Shared.SR.GetString("TimeSpanEditor_WeekDisplayString_Singular"),
                Shared.SR.GetString("TimeSpanEditor_WeekDisplayString_Plural"),
                Shared.SR.GetString("TimeSpanEditor_DayDisplayString_Singular"),
                Shared.SR.GetString("TimeSpanEditor_DayDisplayString_Plural"),
                Shared.SR.GetString("TimeSpanEditor_HourDisplayString_Singular"),
                Shared.SR.GetString("TimeSpanEditor_HourDisplayString_Plural"),
                Shared.SR.GetString("TimeSpanEditor_MinuteDisplayString_Singular"),
                Shared.SR.GetString("TimeSpanEditor_MinuteDisplayString_Plural"));
        }

        private TimeSpan ConvertDurationStringValueToTimeSpan(string value)
        {
            // Parsing is given only the plural unit names, while formatting also uses the singular
            // ones.
            return Infragistics.Win.UltraWinSchedule.TimelineView.Design.TimeSpanTypeConverter.Parse(value,
                Shared.SR.GetString("TimeSpanEditor_NoValueDisplayString"),
                Shared.SR.GetString("TimeSpanEditor_WeekDisplayString_Plural"),
                Shared.SR.GetString("TimeSpanEditor_DayDisplayString_Plural"),
                Shared.SR.GetString("TimeSpanEditor_HourDisplayString_Plural"),
                Shared.SR.GetString("TimeSpanEditor_MinuteDisplayString_Plural"));
        }

        #endregion //Private Methods

        #endregion //Methods

        #region Control Event Handlers

        /// <summary>
        /// Attempts to push updated same-across-pages (shared) task info to existing Task model.
        /// </summary>
        /// <param name="sender">Button event sender</param>
        /// <param name="e">Event arguments</param>
        private void btnOK_Click(object sender, EventArgs e)
        {
            bool updated = true;
            Exception updateException = null;

            updated = this.UpdateTask(out updateException);

            // Update the common items first, then each page until one fails
            if (updated)
            {
                List<TaskDialogPageControl> listPages = this.GetPages();
                foreach (TaskDialogPageControl p in listPages)
                {
                    updated = p.UpdateTask(out updateException);
                    // Pages before the failing one have already pushed their values into
                    // currentTask. The loop stops on a false result or on any reported exception.
                    if ((false == updated) || (null != updateException))
                    {
                        break;
                    }
                }
            }

            // Set the dialog result appropriately, and close the form
            if (updated)
            {
                // This is set only after the shared fields and every page have updated without
                // error.
                DialogResult = DialogResult.OK;
            }
            else
            {
                // With no exception reported, the message falls back to the failure title text.
                string exceptionMessage = (updateException != null) ? updateException.Message : SR.GetString("TaskDialog_UpdateFailedTitle");

                Infragistics.Win.UltraMessageBox.UltraMessageBoxManager.Show(exceptionMessage, SR.GetString("TaskDialog_UpdateFailedTitle"));

                // None overrides the OK button's designer DialogResult and keeps the dialog open
                // after the error message.
                DialogResult = DialogResult.None;

                return;
            }
        }

        /// <summary>
        /// Cancels all modification, sets the current task pointer to null to ensure safe return.
        /// </summary>
        /// <param name="sender">Button event sender</param>
        /// <param name="e">Event arguments</param>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            // After this, Project and CalendarInfo would dereference null. Task already returns
            // null for Cancel.
            this.currentTask = null;
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);

            // Any modeless display that bypasses the Show overloads is closed and rejected here,
            // so the dialog only works through ShowDialog.
            if (!this.Modal)
            {
                this.Close();
                throw new NotSupportedException(Shared.SR.GetString("TaskDialog_ShowNotSupported"));
            }
        }

        private void txtEditorDuration_Leave(object sender, EventArgs e)
        {
            // After a failed validation, Leave pulls focus back once and clears the flag, so the
            // next Leave is not blocked.
            if (this.hasDurationValidationFailed)
            {
                this.txtEditorDuration.Focus();
                this.hasDurationValidationFailed = false;
            }
        }

        private void txtEditorDuration_Validating(object sender, CancelEventArgs e)
        {
            // Only the success flag matters here; the converted value is discarded.
            bool isValidConversion = false;
            this.GetTimeSpanAndStringConversion(this.txtEditorDuration.Text, out isValidConversion);

            if (false == isValidConversion)
            {
                // This is the same message UpdateTask uses when OK is pressed with unparseable
                // text.
                string message = Shared.SR.GetString("Grid_Error_MessageBoxText_Generic", this.txtEditorDuration.Text, Shared.SR.GetString("TaskProxy_PropertyDisplayName_Task.Duration"));
                // The message names the rejected text and the localized Duration property name.
                Infragistics.Win.UltraMessageBox.UltraMessageBoxManager.Show(message);
                // Cancel keeps focus in the duration editor while the message is shown.
                e.Cancel = true;

                // reset the text editor back to the current duration
                this.txtEditorDuration.Value = ConvertDurationTimeSpanValueToString(this.CurrentTask.Duration);

                // Leave reads this to restore focus when the user tabs away despite the cancel.
                hasDurationValidationFailed = true;
            }
        }
        #endregion //Control Event Handlers
    }
}
