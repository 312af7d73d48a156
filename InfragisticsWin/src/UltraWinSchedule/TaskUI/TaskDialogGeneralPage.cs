/*
 * A page of the task dialog that shows and edits a task's percent complete, start date and end
 * date. InitDialog loads the dialog's current task into the editors and applies the Gantt view's
 * column formats. It then sets localized label text, applies each field's activation from the
 * resolved task settings, and lays out the controls from measured text. Each editor's Validating
 * handler writes its value straight into the current task and then reloads every editor from that
 * task, so the task holds the values shown. UpdateTask only checks that a current task exists.
 */
using System;
using System.Drawing;
using Infragistics.Win.Misc;

namespace Infragistics.Win.UltraWinSchedule.TaskUI
{
    [System.ComponentModel.ToolboxItem(false)]
    internal class TaskDialogGeneralPage : TaskDialogPageControl
	{
		private System.ComponentModel.IContainer components;

		private Infragistics.Win.UltraWinEditors.UltraNumericEditor numEditorPercentageComplete;
        private Infragistics.Win.Misc.UltraLabel lblPercentageComplete;
        private Infragistics.Win.Misc.UltraLabel lblDates;
        private Infragistics.Win.Misc.UltraLabel lblStartDate;
        private Infragistics.Win.Misc.UltraLabel lblFinish;
        private UltraCalendarCombo calendarStartDate;
        private UltraCalendarCombo calendarEndDate;
        private UltraLabel line1;
        private UltraLabel line2;

		#region UI

		public TaskDialogGeneralPage()
		{
			InitializeComponent();			
		}

		#endregion			
	
		#region Base Class Overrides

		/// <summary>
		/// The base call comes first because the steps below read this.TaskDialog. When there is no
		/// Gantt view, both combos get a null Format. When there is no current task, the editors
		/// keep their designer values.
		/// </summary>
		internal override void InitDialog(TaskDialog dialog)
		{
			base.InitDialog(dialog);
            Infragistics.Win.UltraWinGanttView.UltraGanttView gv = this.TaskDialog.GanttView;
            
            // Reset these controls' default settings to respect/respond to the format settings
            this.calendarStartDate.PreserveTimePortion = true;
            this.calendarEndDate.PreserveTimePortion = true;

            // Ensure calendar controls respect the formatting from the Gantt view
            this.calendarStartDate.Format = gv != null ? gv.GetColumnFormat(TaskField.StartDate) : null;
            this.calendarEndDate.Format = gv != null ? gv.GetColumnFormat(TaskField.EndDate) : null;
            

			// Set the initial values
			//
			Task currentTask = dialog.CurrentTask;			

			if(currentTask != null)
			{
				this.numEditorPercentageComplete.Value = (double)currentTask.PercentComplete;
				this.calendarStartDate.Value = currentTask.StartDateTime;
                // The end editor shows EndDateTimeResolved rather than EndDateTime; the same
                // pairing is used in SyncControlValues and ValidateInput.
                this.calendarEndDate.Value = currentTask.EndDateTimeResolved;

                // The summary check uses the dialog's ExistingTask rather than CurrentTask. For a
                // summary task both date editors are disabled, and
                // InitializePropertiesOfChildControls only ever disables or locks, so they stay
                // disabled.
                Task task = dialog != null ? dialog.ExistingTask : null;
                if (task != null && task.IsSummary)
                {
                    this.calendarStartDate.Enabled = false;
                    this.calendarEndDate.Enabled = false;
                }
            }

			// Order matters here: the localized strings must be in place before
			// PositionChildControls, because the layout sizes labels by measuring their current
			// text.
			this.InitializeLocalizableDialogStrings();
			this.InitializePropertiesOfChildControls();
			this.PositionChildControls();
		} // InitDialog

        /// <summary>
        /// Reloads all three editors from the task. When includeDuration is true, it also writes
        /// the task's duration into the dialog's duration text editor, but only when
        /// GetTimeSpanAndStringConversion reports success through its out flag.
        /// </summary>
        private void SyncControlValues( TaskDialog dialog, Task task, bool includeDuration )
        {
            this.calendarStartDate.Value = task.StartDateTime;
            this.calendarEndDate.Value = task.EndDateTimeResolved;

            this.numEditorPercentageComplete.Value = (double)task.PercentComplete;

            if (includeDuration)
            {
                bool tmp;
                object value = dialog.GetTimeSpanAndStringConversion(task.Duration, out tmp);
                if (tmp)
                {
                    dialog.txtEditorDuration.Value = value.ToString();
                }
            }
        }

        /// <summary>
        /// Passes false so the duration editor that was just validated is not overwritten; only the
        /// dates and percentage are refreshed, picking up any change the new duration made to the
        /// task.
        /// </summary>
        internal override void OnDurationValidated()
        {
            this.SyncControlValues(this.TaskDialog, this.CurrentTask, false);
        }

        /// <summary>
        /// The Validating handlers already apply edits to the task, so nothing is written here. The
        /// method returns false only when there is no dialog or no current task, and the exception
        /// is always null.
        /// </summary>
        internal override bool UpdateTask(out Exception exception)
        {
            exception = null;

            TaskDialog taskDialog = this.TaskDialog;
            Task task = taskDialog != null ? taskDialog.CurrentTask : null;
            if (task == null)
            {
                return false;
            }

            return true;
        }

		#endregion		

		#region Private Methods

		#region Initialization
		
		private void InitializeLocalizableDialogStrings()
		{
            this.lblDates.Text = Infragistics.Shared.SR.GetString("TaskDialog_lblDates");
            this.lblPercentageComplete.Text = Infragistics.Shared.SR.GetString("TaskDialog_lblPrecentageComplete");
            this.lblStartDate.Text = Infragistics.Shared.SR.GetString("TaskDialog_lblStartDate");
            this.lblFinish.Text = Infragistics.Shared.SR.GetString("TaskDialog_lblEndDate");
        }

        /// <summary>
        /// A single Validating handler serves both date combos, which are told apart by sender. It
        /// never sets e.Cancel. On an exception it shows the message, and the resync is skipped
        /// because it sits inside the try.
        /// </summary>
        private void ValidateInput(object sender, System.ComponentModel.CancelEventArgs e)
        {
            UltraCalendarCombo clndrCtrl = sender as UltraCalendarCombo;
            try
            {
                if (clndrCtrl.Equals(this.calendarStartDate))
                {
                    // set this directly, since start and end date cannot be set independently
                    this.CurrentTask.StartDateTime = TaskDialog.GetValue(this.calendarStartDate);
                    // If the task stores a different start than the one entered, the editor is
                    // reset to the task's value.
                    if (this.CurrentTask.StartDateTime != TaskDialog.GetValue(this.calendarStartDate))
                        this.calendarStartDate.Value = this.CurrentTask.StartDateTime;
                }
                else if (clndrCtrl.Equals(this.calendarEndDate))
                {
                    DateTime val = TaskDialog.GetValue(this.calendarEndDate);
                    // pass true as second arg to handle loss of time portion validation in case the control displays only the date.
                    this.CurrentTask.SetEndDateTime(val, true);
                    // The check compares the resolved end with the editor, but the editor is reset
                    // from EndDateTime.
                    if (this.CurrentTask.EndDateTimeResolved != TaskDialog.GetValue(this.calendarEndDate))
                        this.calendarEndDate.Value = this.CurrentTask.EndDateTime;
                }

                // Changing either date can change the task's other values, so everything is
                // reloaded, including the duration text.
                this.SyncControlValues(this.TaskDialog, this.CurrentTask, true);
            }
            catch (Exception ex)
            {
                this.ShowError(ex.Message);
            }
        }

		/// <summary>
		/// The editor's double is narrowed to float for the task, so 37.5 becomes 37.5f. On an
		/// exception the message is shown and focus returns to the editor, but e.Cancel is not set,
		/// so validation still completes.
		/// </summary>
		private void numEditorPercentageComplete_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			Infragistics.Win.UltraWinEditors.UltraNumericEditor ctrl = sender as Infragistics.Win.UltraWinEditors.UltraNumericEditor;

			if(ctrl != null)
			{
				try
				{
					this.CurrentTask.PercentComplete = (float)(double)this.numEditorPercentageComplete.Value; 

				}
				catch(Exception ex)
				{
					this.ShowError(ex.Message);

					// eat the error
					//
					ctrl.Focus();
				} 
			}
		}

		/// <summary>
		/// When task settings are disabled, all three editors are disabled and the method returns
		/// before the resolved settings are read. Otherwise each field's activation maps the same
		/// way: ActivateOnly and NoEdit make the editor read-only, Disabled disables it, and any
		/// other value leaves it as it was.
		/// </summary>
		private void InitializePropertiesOfChildControls()
		{
            if( !this.IsTaskSettingsEnabled )
            {
                this.numEditorPercentageComplete.Enabled = false;
                this.calendarStartDate.Enabled = false;
                this.calendarEndDate.Enabled = false;
                return;
            }


            Infragistics.Win.UltraWinGanttView.ResolvedTaskSettings resolvedTaskSettings = this.CurrentTaskResolvedTaskSettings;

            Infragistics.Win.UltraWinGrid.Activation percentCompletePropertyActivation = resolvedTaskSettings.GetCellActivation( TaskField.PercentComplete );
            Infragistics.Win.UltraWinGrid.Activation startDatePropertyActivation		= resolvedTaskSettings.GetCellActivation( TaskField.StartDate );
            Infragistics.Win.UltraWinGrid.Activation endDatePropertyActivation			= resolvedTaskSettings.GetCellActivation( TaskField.EndDate );

            switch(percentCompletePropertyActivation)
            {
                case Infragistics.Win.UltraWinGrid.Activation.ActivateOnly:
                case Infragistics.Win.UltraWinGrid.Activation.NoEdit:
                    this.numEditorPercentageComplete.ReadOnly = true;
                    break;
                case Infragistics.Win.UltraWinGrid.Activation.Disabled:
                    this.numEditorPercentageComplete.Enabled = false;
                    break;
                default:
                    break;
            }

            switch(startDatePropertyActivation)
            {
                case Infragistics.Win.UltraWinGrid.Activation.ActivateOnly:
                case Infragistics.Win.UltraWinGrid.Activation.NoEdit:
                    this.calendarStartDate.ReadOnly = true;
                    break;
                case Infragistics.Win.UltraWinGrid.Activation.Disabled:
                    this.calendarStartDate.Enabled = false;
                    break;
                default:
                    break;
            }

            switch(endDatePropertyActivation)
            {
                case Infragistics.Win.UltraWinGrid.Activation.ActivateOnly:
                case Infragistics.Win.UltraWinGrid.Activation.NoEdit:
                    this.calendarEndDate.ReadOnly = true;
                    break;
                case Infragistics.Win.UltraWinGrid.Activation.Disabled:
                    this.calendarEndDate.Enabled = false;
                    break;
                default:
                    break;
            }
        }

		#endregion //Initialization

		#region UI Management

        /// <summary>
        /// Positions are computed from measured text rather than fixed coordinates, so localized
        /// labels of any length fit. For example, the percentage label starts at (17, 11), its
        /// width is the text width plus 6, and the numeric editor sits 3 pixels to its right with
        /// its top at 7. The Dates label goes 10 pixels below the percentage label. line1 runs from
        /// 6 pixels right of the Dates label at half its height, with width Width − lblDates.Width
        /// − 12 − 17.
        /// </summary>
        private void PositionChildControls()
        {
            int prevMargin = 17;
            int topMargin = 11;
            int firstRowControlTopMargin = 7;
            int marginRight = 3;
            int lineMargin = 5;

            // lblPercentageComplete
            //
            this.lblPercentageComplete.Location = new System.Drawing.Point(prevMargin, topMargin);
            Size size = System.Windows.Forms.TextRenderer.MeasureText(this.lblPercentageComplete.Text, lblPercentageComplete.Font);
            this.lblPercentageComplete.Width = size.Width + 2 * marginRight;
            this.lblPercentageComplete.Height = size.Height;

            // numEditorPercentageComplete
            //
            this.numEditorPercentageComplete.Location = new System.Drawing.Point(lblPercentageComplete.Location.X + lblPercentageComplete.Width + marginRight, firstRowControlTopMargin);

            // line
            //
            this.lblDates.Location = new System.Drawing.Point(prevMargin, lblPercentageComplete.Location.Y + lblPercentageComplete.Height + 2 * lineMargin);
            this.lblDates.Size = System.Windows.Forms.TextRenderer.MeasureText(this.lblDates.Text, lblDates.Font);

            line1.Location = new System.Drawing.Point(lblDates.Location.X + lblDates.Width + 2 * marginRight, lblDates.Location.Y + lblDates.Height / 2);
            // Only the width changes; line1 keeps the 1-pixel height set by the designer.
            line1.Size = new System.Drawing.Size(this.Width - lblDates.Width - 4 * marginRight - prevMargin, line1.Height);

            // lblStart
            //
            this.lblStartDate.Location = new System.Drawing.Point(prevMargin + 2*marginRight, lblDates.Location.Y + lblDates.Height + 3*lineMargin);
            // The start row sits 15 pixels below the Dates label and is indented 6 pixels. Both
            // combos are placed 5 pixels above the label row so their text lines up with the
            // labels.
            size = System.Windows.Forms.TextRenderer.MeasureText(this.lblStartDate.Text, lblStartDate.Font);
            this.lblStartDate.Size = new System.Drawing.Size(size.Width + 2*marginRight, lblStartDate.Height);

            // startDateTimeEditor
            //
            this.calendarStartDate.Location = new System.Drawing.Point(lblStartDate.Location.X + lblStartDate.Width + 2*marginRight, lblStartDate.Location.Y - lineMargin);

            // endDateTimeEditor
            //
            this.calendarEndDate.Location = new System.Drawing.Point(this.Width - 6*marginRight - calendarEndDate.Width, lblStartDate.Location.Y - lineMargin);

            // lblFinish
            //
            size = System.Windows.Forms.TextRenderer.MeasureText(this.lblFinish.Text, lblFinish.Font);
            this.lblFinish.Size = new System.Drawing.Size(size.Width + 2*marginRight, size.Height);
            // The end combo is right-aligned to the page; on a 630-wide page with a 187-wide combo
            // its x is 630 − 18 − 187 = 425. The Finish label is then measured and placed 6 pixels
            // to the combo's left on the start row.
            this.lblFinish.Location = new System.Drawing.Point(calendarEndDate.Location.X - 2*marginRight - this.lblFinish.Width, lblDates.Location.Y + lblDates.Height + 3 * lineMargin);
        }

		#endregion // UI Management

		#endregion //Private Methods

		#region Dispose

		/// <summary>
		/// Disposes the components container when there is one, then lets the base class release
		/// the child controls.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion
	
		#region Component Designer generated code

        /// <summary>
        /// Sets the controls' starting state. The percentage editor is limited to 0–100 with a
        /// nnn.n% input mask and steps of 5. Both date combos start with an empty Value, and their
        /// Validating events share ValidateInput. Locations set here are replaced by
        /// PositionChildControls during InitDialog.
        /// </summary>
        private void InitializeComponent()
        {
            this.numEditorPercentageComplete = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.lblPercentageComplete = new Infragistics.Win.Misc.UltraLabel();
            this.lblDates = new Infragistics.Win.Misc.UltraLabel();
            this.lblStartDate = new Infragistics.Win.Misc.UltraLabel();
            this.lblFinish = new Infragistics.Win.Misc.UltraLabel();
            this.calendarStartDate = new Infragistics.Win.UltraWinSchedule.UltraCalendarCombo();
            this.calendarEndDate = new Infragistics.Win.UltraWinSchedule.UltraCalendarCombo();
            this.line1 = new Infragistics.Win.Misc.UltraLabel();
            this.line2 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.numEditorPercentageComplete)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.calendarStartDate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.calendarEndDate)).BeginInit();
            this.SuspendLayout();
            // 
            // numEditorPercentageComplete
            // 
            this.numEditorPercentageComplete.FormatString = "";
            this.numEditorPercentageComplete.Location = new System.Drawing.Point(141, 7);
            this.numEditorPercentageComplete.MaskInput = "nnn.n\\%";
            this.numEditorPercentageComplete.MaxValue = 100;
            this.numEditorPercentageComplete.MinValue = 0;
            this.numEditorPercentageComplete.Name = "numEditorPercentageComplete";
            this.numEditorPercentageComplete.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.numEditorPercentageComplete.PromptChar = ' ';
            this.numEditorPercentageComplete.Size = new System.Drawing.Size(79, 21);
            this.numEditorPercentageComplete.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.numEditorPercentageComplete.SpinIncrement = 5;
            this.numEditorPercentageComplete.TabIndex = 0;
            this.numEditorPercentageComplete.Validating += new System.ComponentModel.CancelEventHandler(this.numEditorPercentageComplete_Validating);
            // 
            // lblPercentageComplete
            // 
            this.lblPercentageComplete.Location = new System.Drawing.Point(17, 11);
            this.lblPercentageComplete.Name = "lblPercentageComplete";
            this.lblPercentageComplete.Size = new System.Drawing.Size(124, 23);
            this.lblPercentageComplete.TabIndex = 1;
            this.lblPercentageComplete.Text = "Percentage Complete:";
            // 
            // lblDates
            // 
            this.lblDates.Location = new System.Drawing.Point(17, 34);
            this.lblDates.Name = "lblDates";
            this.lblDates.Size = new System.Drawing.Size(40, 17);
            this.lblDates.TabIndex = 8;
            this.lblDates.Text = "Dates";
            // 
            // lblStartDate
            // 
            this.lblStartDate.Location = new System.Drawing.Point(30, 60);
            this.lblStartDate.Name = "lblStartDate";
            this.lblStartDate.Size = new System.Drawing.Size(34, 17);
            this.lblStartDate.TabIndex = 9;
            this.lblStartDate.Text = "Start:";
            // 
            // lblFinish
            // 
            this.lblFinish.Location = new System.Drawing.Point(324, 60);
            this.lblFinish.Name = "lblFinish";
            this.lblFinish.Size = new System.Drawing.Size(40, 17);
            this.lblFinish.TabIndex = 11;
            this.lblFinish.Text = "Finish:";
            // 
            // calendarStartDate
            // 
            this.calendarStartDate.DateButtons.Add(new Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton());
            this.calendarStartDate.Location = new System.Drawing.Point(70, 57);
            this.calendarStartDate.Name = "calendarStartDate";
            this.calendarStartDate.NonAutoSizeHeight = 21;
            this.calendarStartDate.Size = new System.Drawing.Size(187, 21);
            this.calendarStartDate.TabIndex = 44;
            this.calendarStartDate.Value = "";
            this.calendarStartDate.Validating += new System.ComponentModel.CancelEventHandler(this.ValidateInput);
            // 
            // calendarEndDate
            // 
            this.calendarEndDate.DateButtons.Add(new Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton());
            this.calendarEndDate.Location = new System.Drawing.Point(370, 57);
            this.calendarEndDate.Name = "calendarEndDate";
            this.calendarEndDate.NonAutoSizeHeight = 21;
            this.calendarEndDate.Size = new System.Drawing.Size(187, 21);
            this.calendarEndDate.TabIndex = 45;
            this.calendarEndDate.Value = "";
            this.calendarEndDate.Validating += new System.ComponentModel.CancelEventHandler(this.ValidateInput);
            // 
            // line1
            // 
            this.line1.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.line1.Location = new System.Drawing.Point(53, 42);
            this.line1.Name = "line1";
            this.line1.Size = new System.Drawing.Size(565, 1);
            this.line1.TabIndex = 46;
            // 
            // line2
            // 
            this.line2.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.line2.Location = new System.Drawing.Point(18, 89);
            this.line2.Name = "line2";
            this.line2.Size = new System.Drawing.Size(600, 1);
            this.line2.TabIndex = 47;
            // 
            // TaskDialogGeneralPage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.line2);
            this.Controls.Add(this.line1);
            this.Controls.Add(this.calendarEndDate);
            this.Controls.Add(this.calendarStartDate);
            this.Controls.Add(this.lblFinish);
            this.Controls.Add(this.lblStartDate);
            this.Controls.Add(this.lblDates);
            this.Controls.Add(this.lblPercentageComplete);
            this.Controls.Add(this.numEditorPercentageComplete);
            this.Name = "TaskDialogGeneralPage";
            this.Size = new System.Drawing.Size(630, 260);
            ((System.ComponentModel.ISupportInitialize)(this.numEditorPercentageComplete)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.calendarStartDate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.calendarEndDate)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
		#endregion
	}
}
