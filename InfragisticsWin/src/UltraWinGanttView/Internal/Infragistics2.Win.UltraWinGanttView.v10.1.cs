/*
 * Wraps a schedule task in a proxy object that a grid row binds to, and turns the task's sentinel
 * values, such as DateTime.MinValue or a zero percent, into nullable values the grid can show as
 * empty. Each public setter goes through an internal Set method. When that method's notify
 * argument is false, suspendNotification stays raised during the write, so the task's own change
 * event is not passed on to the task manager as a proxy change. Task changes come back through
 * OnTaskSubObjectPropChange, which forwards them to the manager and adds extra handling for row
 * height and expanded state. Alongside the proxy are event argument types, a text editor for
 * durations, the control's root element that lays out grid, splitter, chart and scroll bar from
 * left to right, resource string accessors, grid lookup helpers, and a splitter element that
 * checks each drag phase with the resize manager.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinGanttView.Internal {
    /// <exclude/> 
    [EditorBrowsable(EditorBrowsableState.Advanced)  ]
    [Browsable(false)]
    public class TaskProxy : IDisposable {
        /// <summary>
        /// Delegate is created on first use by TaskSubObjectPropChangeHandler, and that one
        /// instance is reused for every subscribe and unsubscribe on the task.
        /// </summary>
        private SubObjectPropChangeEventHandler taskSubObjectPropChangeHandler;
        private UltraWinSchedule.Task task;
        /// <summary>
        /// True only while a Set method called with notify false is writing to the task.
        /// NotifyPropertyChanged reads it to drop the change event that this write raises, and
        /// every Set method resets it in a finally block, so a throwing setter cannot leave
        /// notifications off.
        /// </summary>
        private bool suspendNotification;
        /// <summary>
        /// Supplies the default start time and the control, and receives every proxy and manager
        /// change notification raised here.
        /// </summary>
        private TaskManager taskManager;
        /// <summary>
        /// Guards SetRowHeight against re-entry. Writing Task.RowHeight raises the task's change
        /// event, which calls SetRowHeight again with the task as sender; the flag makes that
        /// nested call return at once.
        /// </summary>
        private bool isInSetRowHeight = false;
        /// <summary>
        /// The manager is stored before Initialize, which checks the task and hooks its change
        /// event.
        /// </summary>
        internal TaskProxy(UltraWinSchedule.Task task, TaskManager taskManager) {
            this.taskManager = taskManager;
            Initialize(task);
        }
        /// <summary>
        /// Can rebind the proxy to another task. A null or disposed task throws before any field
        /// changes, so the proxy keeps its earlier task and subscription.
        /// </summary>
        internal void Initialize(UltraWinSchedule.Task task) {
            if (task == null) throw new ArgumentNullException("task");
            if (task.Disposed) throw new ArgumentException("Task is disposed", "task");
			// Detaches from the previous task so that it no longer calls into this proxy after the
			// switch.
			if ( null != this.task )
				this.task.SubObjectPropChanged -= this.TaskSubObjectPropChangeHandler;

            this.task = task;

			// Removing before adding leaves exactly one subscription of this handler on the task,
			// even when the same task is passed again.
			this.task.SubObjectPropChanged -= this.TaskSubObjectPropChangeHandler;
			this.task.SubObjectPropChanged += this.TaskSubObjectPropChangeHandler;
		}

        /// <summary>
        /// Only detaches the change handler. The task reference is kept, so the property getters
        /// still read from it.
        /// </summary>
        internal void Dispose() {
            if (task != null) task.SubObjectPropChanged -= TaskSubObjectPropChangeHandler;
        }

        void IDisposable.Dispose() {
            Dispose();
        }

        public string Name {
            get { return task.Name; }
            set { SetName(value, true); }
        }
        /// <summary>
        /// The same pattern is used by every Set method: notify false suppresses forwarding of the
        /// change event that the task raises during this assignment.
        /// </summary>
        internal void SetName(string value, bool notify) {
            try {
                suspendNotification = !notify;
                task.Name = value;
            } finally { suspendNotification = false; }
        }
        public TimeSpan Duration {
            get { return task.Duration; }
            set { SetDuration(value, true); }
        }
        internal void SetDuration(TimeSpan value, bool notify) {
            try {
                suspendNotification = !notify;
                task.Duration = value;
            } finally { suspendNotification = false; }
        }
        /// <summary>
        /// The task stores DateTime.MinValue for an unset start, and the getter replaces it with
        /// the manager's DefaultStartDateTime rather than returning null.
        /// </summary>
        public DateTime? StartDateTime {
            get {
                DateTime value = task.StartDateTime;
                if (value != DateTime.MinValue) return value;
                return taskManager.DefaultStartDateTime;
            }
            set { SetStartDateTime(value, true); }
        }
        /// <summary>
        /// A null value writes the manager's default start instead of MinValue, so clearing the
        /// start in the grid resets it to the default.
        /// </summary>
        internal void SetStartDateTime(DateTime? value, bool notify) {
            try {
                suspendNotification = !notify;
                task.StartDateTime = (value != null) ? value.Value : taskManager.DefaultStartDateTime;
            } finally { suspendNotification = false; }
        }
        /// <summary>
        /// The getter returns the task's resolved end. The setter has no notify variant and does
        /// not touch suspendNotification. A null value recomputes the end as start plus Duration
        /// and passes false to SetEndDateTime; for example, 9:00 plus 2 hours gives 11:00.
        /// </summary>
        public DateTime? EndDateTime {
            get { return task.EndDateTimeResolved; }
            set {
                if (value.HasValue) {
                    task.SetEndDateTime(value.Value, true);
                } else {
                    DateTime start = StartDateTime.Value;
                    TimeSpan duration = Duration;
                    var end = start + duration;
                    task.SetEndDateTime(end, false);
                }
            }
        }
        /// <summary>
        /// Gets or sets the dependencies. This is the value that will appear in the column used to edit the dependencies.
        /// </summary>
        public string Dependencies {
            // Returns the text form of the task's dependencies, and the setter parses the same
            // form back.
            get {
                return task.Dependencies.ToString(false, true);
            }
            set {
                SetPredecessors(value, true);
            }
        }
        /// <summary>
        /// Looks up the list of tasks in this task's project from the root tasks' ProjectTasksTable
        /// and parses the text against that list. If the project has no entry, the method returns
        /// without parsing or throwing. A failed parse throws a TaskDependencyException parse
        /// error, and the flag is still reset by the finally block.
        /// </summary>
        internal void SetPredecessors(string value, bool notify) {
            try {
                suspendNotification = !notify;

                UltraWinSchedule.RootTasksCollection rootTasks = taskManager.Control.CalendarInfo.Tasks;
                UltraWinSchedule.Project project = this.task.Project;
                List<UltraWinSchedule.Task> tasks = null;
                if (!rootTasks.ProjectTasksTable.TryGetValue(project, out tasks)) return;

                bool success = task.Dependencies.Parse(tasks, value, notify);
                if (!success)
                    throw UltraWinSchedule.TaskDependencyException.CreateInstance_ParseError(task, value);
            } finally { suspendNotification = false; }
        }
        /// <summary>
        /// The getter shows the task's resources as text. The setter hands the parsing to
        /// UltraGanttView.ParseResourcesHelper with the same notify flag.
        /// </summary>
        public string Resources {
            get {
                return this.task.Resources.ToString();
            }
            set {
                SetResources(value, true);
            }
        }

        internal void SetResources(string value, bool notify) {
            try {
                suspendNotification = !notify;
                UltraGanttView.ParseResourcesHelper(taskManager.Control, task, value, notify);
            } finally { suspendNotification = false; }
        }

        public UltraWinSchedule.TaskConstraint Constraint {
            get { return task.Constraint; }
            set { SetConstraint(value, true); }
        }
        internal void SetConstraint(UltraWinSchedule.TaskConstraint value, bool notify) {
            try {
                suspendNotification = !notify;
                task.Constraint = value;
            } finally { suspendNotification = false; }
        }
        /// <summary>
        /// Gets or sets constraint datetime.
        /// </summary>
        public DateTime? ConstraintDateTime {
            // The getter reads the resolved constraint date, while the setter writes
            // ConstraintDateTime itself, mapping null to MinValue. A read can therefore differ
            // from the value last written.
            get { return task.GetConstraintDateTimeResolved(); }
            set { SetConstraintDateTime(value, true); }
        }
        internal void SetConstraintDateTime(DateTime? value, bool notify) {
            try {
                suspendNotification = !notify;
                task.ConstraintDateTime = (value != null) ? value.Value : DateTime.MinValue;
            } finally { suspendNotification = false; }
        }
        /// <summary>
        /// MinValue and null map to each other in both directions, so a task with no deadline shows
        /// an empty cell.
        /// </summary>
        public DateTime? Deadline {
            get {
                DateTime value = task.Deadline;
                if (value != DateTime.MinValue) return value; else return null;
            }
            set { SetDeadline(value, true); }
        }
        internal void SetDeadline(DateTime? value, bool notify) {
            try {
                suspendNotification = !notify;
                task.Deadline = (value != null) ? value.Value : DateTime.MinValue;
            } finally { suspendNotification = false; }
        }
        public bool Milestone {
            // Reads MilestoneResolved but writes Milestone, so the value read back may differ from
            // the value just set.
            get { return task.MilestoneResolved; }
            set { SetMilestone(value, true); }
        }
        internal void SetMilestone(bool value, bool notify) {
            try {
                suspendNotification = !notify;
                task.Milestone = value;
            } finally { suspendNotification = false; }
        }
        public string Notes {
            get { return task.Notes; }
            set { SetNotes(value, true); }
        }
        internal void SetNotes(string value, bool notify) {
            try {
                suspendNotification = !notify;
                task.Notes = value;
            } finally { suspendNotification = false; }
        }
        /// <summary>
        /// Zero or any negative percent reads as null, and null writes 0. Setting 0 therefore reads
        /// back as null, while 25 reads back as 25.
        /// </summary>
        public float? PercentComplete {
            get {
                float value = task.PercentComplete;
                if (value > 0) return value; else return null;
            }
            set { SetPercentComplete(value, true); }
        }
        internal void SetPercentComplete(float? value, bool notify) {
            try {
                suspendNotification = !notify;
                task.PercentComplete = (value != null) ? value.Value : 0;
            } finally { suspendNotification = false; }
        }
        /// <summary>
        /// Read through the Task property. SetRowHeight passes RowNumber - 1 as the manager's
        /// context; for example, row 3 is reported as 2.
        /// </summary>
        public int RowNumber {
            get { return Task.RowNumber; }
        }
        /// <summary>
        /// Gets the object that the proxy is wrapping.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public UltraWinSchedule.Task Task {
            get { return task; }
        }
        public bool GetExpanded() {
            return Task.Expanded;
        }
        public void SetExpanded(bool value) {
            SetExpanded(value, true);
        }
        /// <summary>
        /// Expanded state is exposed as methods rather than a property; the one-argument overload
        /// always notifies.
        /// </summary>
        public void SetExpanded(bool value, bool notify) {
            try {
                suspendNotification = !notify;
                task.Expanded = value;
            } finally { suspendNotification = false; }
        }
        /// <summary>
        /// Indents the task.
        /// </summary>
        /// <returns>true if it was indented; false otherwise.</returns>
        public bool Indent() {
            return Task.Indent();
        }
        /// <summary>
        /// Outdents the task.
        /// </summary>
        /// <returns>true if it was outdented; false otherwise.</returns>
        public bool Outdent() {
            return Task.Outdent();
        }
        /// <summary>
        /// Gets a value that indicates whether the task is visible. Takes into account the expanded property 
        /// of its ancestors.
        /// </summary>
        public bool GetVisibleResolved() {
            // Walks from the parent up to the root, and any collapsed ancestor hides the task. The
            // task's own Expanded value is ignored. Example: a collapsed grandparent and an
            // expanded parent give false, and a root task gives true.
            for (UltraWinSchedule.Task parent = task.Parent; parent != null; parent = parent.Parent) 
                if (!parent.Expanded) return false;
            return true;
        }
        /// <summary>
        /// Two senders are handled. A grid sender writes the height to the task. A task sender
        /// fires a RowHeight manager change. Trace for a grid setting 30 on a task at 20: the flag
        /// is set, the write raises the task event, the handler calls back with the task as sender
        /// and returns on the flag, then the finally block clears the flag and dirties the vertical
        /// metrics.
        /// </summary>
        public void SetRowHeight(object sender, int value)
        {
            if (isInSetRowHeight)
                return;
            // An unchanged height from the grid is skipped, so a value echoed back stops the round
            // trip here. A change raised by the task always carries its own height, so it is not
            // compared.
            if (value == Task.RowHeight && !(sender is UltraWinSchedule.Task))
                return;
            // Any other sender that gets past the early returns changes nothing, but still dirties
            // the metrics in the finally block.
            try
            {
                isInSetRowHeight = true;
                if (sender is UltraWinGanttView.Grid.GanttViewGrid)
                {
                    Task.RowHeight = value;
                }
                else if (sender is UltraWinSchedule.Task)
                {
                    taskManager.FirePropertyChanged(TaskManagerPropertyChangedType.RowHeight, RowNumber - 1);
                }
            }
            
            finally
            {
                isInSetRowHeight = false;
                // Runs even if the height write throws, so the scroll manager recomputes vertical
                // extents after every height change that reached this block.
                taskManager.Control.ScrollManager.DirtyVerticalMetrics();
            }
        }
        /// <summary>
        /// Formats as row number in brackets, then the name; row 3 named Design gives "[3] Design".
        /// </summary>
        public override string ToString() {
            return string.Format("[{0}] {1}", task.RowNumber, task.Name);
        }
        internal SubObjectPropChangeEventHandler TaskSubObjectPropChangeHandler {
            get {
                if (taskSubObjectPropChangeHandler == null) taskSubObjectPropChangeHandler = new SubObjectPropChangeEventHandler(OnTaskSubObjectPropChange);
                return taskSubObjectPropChangeHandler;
            }
        }
        /// <summary>
        /// Accepts a change only if FindTrigger(null) returns the info object itself and its id is
        /// a TaskPropertyIds value; all other changes are ignored. Every accepted change is
        /// forwarded through NotifyPropertyChanged first, then row height and expanded state get
        /// extra handling.
        /// </summary>
        private void OnTaskSubObjectPropChange(PropChangeInfo propChangeInfo) {
            if (propChangeInfo == null) return;
            // It must be one-step - source property trigger makes no sense.
            //
            PropChangeInfo source = propChangeInfo.FindTrigger(null);
            if (source != propChangeInfo || !(source.PropId is UltraWinSchedule.TaskPropertyIds)) return;
            UltraWinSchedule.Task fork = (source.Source as UltraWinSchedule.Task);
            UltraWinSchedule.TaskPropertyIds property = (UltraWinSchedule.TaskPropertyIds)source.PropId;
            NotifyPropertyChanged(property);
            switch (property) {
                case UltraWinSchedule.TaskPropertyIds.RowHeight:
                     // Passing the task as sender makes SetRowHeight take the manager-notification
                     // branch instead of writing the height back.
                     SetRowHeight(fork, fork.RowHeight);
                     break;
                case UltraWinSchedule.TaskPropertyIds.ExpandedState:
                     // When expanded state of a task is changed, explicitly dirty the visible tasks list. There are
                     // two reasons for this. 1) The row is not dirtied if Collapsed is changed. 2) Even though row
                     // property changed event is fired resulting in the row's being dirtied, the visible tasks list
                     // will still be dirty because of it not being dirtied in off scroll area drawing.
                     taskManager.FirePropertyChanged(TaskManagerPropertyChangedType.ExpandedStateChanged, fork);
                     taskManager.OnVisibleTasksChanged();
                     break;
            }
        }
        /// <summary>
        /// Builds the arguments from the wrapped task, not the event source, and sends them to the
        /// manager unless a non-notifying Set call is in progress.
        /// </summary>
        private void NotifyPropertyChanged(UltraWinSchedule.TaskPropertyIds propId) {
            if (!suspendNotification) {
                TaskProxyPropertyChangedEventArgs e = new TaskProxyPropertyChangedEventArgs(task, propId);
                taskManager.OnTaskProxyPropertyChanged(this, e);
            }
        }
    }
    /// <exclude/>
    internal class TaskProxyPropertyChangedEventArgs : EventArgs {
        private UltraWinSchedule.Task task;
        private UltraWinSchedule.TaskPropertyIds propId;
        internal TaskProxyPropertyChangedEventArgs(UltraWinSchedule.Task task, UltraWinSchedule.TaskPropertyIds propId) {
            this.task = task;
            this.propId = propId;
        }
        public UltraWinSchedule.Task Task {
            get { return task; }
        }
        public UltraWinSchedule.TaskPropertyIds PropId {
            get { return propId; }
        }

        public override string ToString() {
            return string.Format("Task = '{0}', PropId = {1}", this.task, this.propId);
        }
    }
    /// <exclude/>
    internal class TaskManagerPropertyChangedEventArgs : EventArgs {
        private object context;
        private TaskManagerPropertyChangedType changeType;
        private TaskManagerPropertyChangedTrigger trigger;
        internal TaskManagerPropertyChangedEventArgs(TaskManagerPropertyChangedType changeType, object context)
            : this(changeType, context, TaskManagerPropertyChangedTrigger.Code) {
        }
        internal TaskManagerPropertyChangedEventArgs(TaskManagerPropertyChangedType changeType, object context, TaskManagerPropertyChangedTrigger trigger) {
            this.changeType = changeType;
            this.context = context;
            this.trigger = trigger;
        }
        public object Context {
            get { return context; }
        }
        public TaskManagerPropertyChangedType ChangeType {
            get { return changeType; }
        }
        public TaskManagerPropertyChangedTrigger Trigger {
            get { return trigger; }
        }

        public override string ToString() {
            return string.Format("Context = '{0}', ChangeType = {1}", this.context, this.changeType);
        }
    }
}
namespace Infragistics.Win.UltraWinGanttView {
    /// <exclude/> 
    internal class TimeSpanEditor : EditorWithText {
        public TimeSpanEditor() : base() {}
        /// <summary>
        /// A TimeSpan value goes straight to the unit-text formatter, ignoring owner and
        /// applyFormatString; every other value uses the base conversion.
        /// </summary>
        public override string DataValueToText(object valueToConvert, EmbeddableEditorOwnerBase owner, object ownerContext, bool applyFormatString) {
            if (valueToConvert is TimeSpan) return ValueToString(valueToConvert);
            return base.DataValueToText(valueToConvert, owner, ownerContext, applyFormatString);
        }
        protected override string ValueToString(object value) {
            if (value is TimeSpan) return ToString((TimeSpan)value);
            return base.ValueToString(value);
        }
        /// <summary>
        /// Custom conversion applies only when no DataFilter is set, and only between string and
        /// TimeSpan. TimeSpan to string is valid when the text is non-empty. String to TimeSpan is
        /// valid unless Parse returned TimeSpan.MinValue, which marks a failure here. Every other
        /// pair, and every case with a DataFilter set, goes to the base conversion.
        /// </summary>
        protected override object GetAutoConvertedDestinationValue(ConversionDirection direction, object sourceVal, Type destinationType, out bool isValidConversion, EmbeddableEditorOwnerBase owner, object ownerContext) {
            if (DataFilter == null) {
                Type sourceType = sourceVal != null ? sourceVal.GetType() : null;
                if (destinationType == typeof(string) && sourceType == typeof(TimeSpan)) {
                    TimeSpan timeSpan = (TimeSpan)sourceVal;
                    string text = ToString(timeSpan);
                    isValidConversion = !string.IsNullOrEmpty(text);
                    return text;
                }
                if (destinationType == typeof(TimeSpan) && sourceType == typeof(string)) {
                    string text = sourceVal as string;
                    TimeSpan timeSpan = ToTimeSpan(text);
                    isValidConversion = (timeSpan != TimeSpan.MinValue);
                    return timeSpan;
                }
            }
            return base.GetAutoConvertedDestinationValue(direction, sourceVal, destinationType, out isValidConversion, owner, ownerContext);
        }
        /// <summary>
        /// The formatter receives a no-value string plus singular and plural labels for weeks,
        /// days, hours and minutes.
        /// </summary>
        internal string ToString(TimeSpan value) {
            return UltraWinSchedule.TimelineView.Design.TimeSpanTypeConverter.Format(value,
                SR.GetString("TimeSpanEditor_NoValueDisplayString"),
                SR.GetString("TimeSpanEditor_WeekDisplayString_Singular"),
                SR.GetString("TimeSpanEditor_WeekDisplayString_Plural"),
                SR.GetString("TimeSpanEditor_DayDisplayString_Singular"),
                SR.GetString("TimeSpanEditor_DayDisplayString_Plural"),
                SR.GetString("TimeSpanEditor_HourDisplayString_Singular"),
                SR.GetString("TimeSpanEditor_HourDisplayString_Plural"),
                SR.GetString("TimeSpanEditor_MinuteDisplayString_Singular"),
                SR.GetString("TimeSpanEditor_MinuteDisplayString_Plural"));
        }
        /// <summary>
        /// The parser receives only the no-value string and the plural label of each unit.
        /// </summary>
        internal TimeSpan ToTimeSpan(string value) {
            return UltraWinSchedule.TimelineView.Design.TimeSpanTypeConverter.Parse(value,
                SR.GetString("TimeSpanEditor_NoValueDisplayString"),
                SR.GetString("TimeSpanEditor_WeekDisplayString_Plural"),
                SR.GetString("TimeSpanEditor_DayDisplayString_Plural"),
                SR.GetString("TimeSpanEditor_HourDisplayString_Plural"),
                SR.GetString("TimeSpanEditor_MinuteDisplayString_Plural"));
        }
    }
}
namespace Infragistics.Win.UltraWinGanttView.UIElements {
    /// <exclude/>
    public class UltraGanttViewUIElement : ControlUIElementBase {
        private UIElements.GridAreaUIElement gridAreaElement;
        public UltraGanttViewUIElement(UltraGanttView timeLineView) : base(timeLineView, timeLineView) { }
        protected override void DrawImageBackground(ref Infragistics.Win.UIElementDrawParams drawParams) {
            // Element can have no background image.
            // Overridden to avoid BaseClass behavior, which fills the Element's rect with BackColor.
        }
        public override UIElementBorderStyle BorderStyle { get { return GanttView.BorderStyle; } }
        public override Border3DSide BorderSides { get { return Border3DSide.All; } }
        protected override int ChildElementArrayCapacity { get { return 6; } }
        /// <summary>
        /// requestedProps first goes through GridAreaUIElement.ApplyAppearanceBypass, then the
        /// control appearance is resolved from the appearance manager using the adjusted flags.
        /// </summary>
        protected override void InitAppearance(ref Infragistics.Win.AppearanceData appearance, ref AppearancePropFlags requestedProps) {
            UIElements.GridAreaUIElement.ApplyAppearanceBypass(ref requestedProps);
            UltraWinSchedule.Timeline.TimelineControlAppearanceManagerBase.ResolveControlAppearance(GanttView.AppearanceManager, ref appearance, requestedProps, true, true);
        }
        protected override bool OnPreMouseDown(ref Infragistics.Win.MouseMessageInfo msgInfo) {
            return GanttView.Grid.OnPreMouseDown(ref msgInfo);
        }
        public override void ProcessKeyDown(KeyEventArgs e) {
            GanttView.Grid.ProcessKeyDown(e);
        }
        protected override long CurrentState { get { return GanttView.Grid.GetCurrentState(); } }
        protected override Infragistics.Win.KeyActionMappingsBase KeyActionMappings { get { return GanttView.Grid.KeyActionMappings; } }
        /// <summary>
        /// Always returns false, so no key action runs on this element; keys reach the grid through
        /// ProcessKeyDown.
        /// </summary>
        protected override bool PerformKeyAction(System.Enum actionCode, bool shift, bool control) { return false; }
        public override bool IsPrint { get { return false; } }
        public override ColorRenderMode PrintColorMode { get { return base.PrintColorMode; } }
        /// <summary>
        /// Returns null when the control has no Gantt view styling role.
        /// </summary>
        public override AppStyling.UIRole UIRole {
            get {
                UltraGanttViewRole ganttViewRole = GanttView.ComponentRole as UltraGanttViewRole;
                if (ganttViewRole == null) return null;
                else return ganttViewRole.GetRole(GanttViewApplicationStylingRole.GanttViewControlArea);
            }
        }
        /// <summary>
        /// Lays out from left to right across the rect inside borders: grid area, splitter,
        /// timeline chart and an optional vertical scroll bar, with widths from the ResizeManager.
        /// Example: grid 300, splitter 4, chart 479 and scroll bar 17 start at offsets 0, 300, 304
        /// and 783. An empty rect returns without touching the children.
        /// </summary>
        protected override void PositionChildElements() {
            Rectangle rect = this.RectInsideBorders;
            if (rect.IsEmpty) return;
            UltraGanttView control = this.GanttView;
            UIElementsCollection oldElements = ChildElements;
            // The old collection is kept in oldElements, so the splitter, chart and scroll bar
            // elements can be pulled out and reused; the field is cleared so the children are
            // added again in layout order.
            childElementsCollection = null;
            Rectangle remaining = rect;
            GanttViewMetrics metrics = control.Metrics;
            GanttViewScrollManager scroll = control.ScrollManager;
            bool sbH = metrics.HasHorizontalScrollBar;
            bool sbV = true;
            metrics.HasVerticalScrollBar(out sbV);
            ResizeManager resizer = control.ResizeManager;
            int leftWidth = resizer.GridAreaWidth;
            int splitterWidth = resizer.SplitterWidth;
            int rightWidth = resizer.ChartAreaWidth;
            int scrollBarWidth = resizer.ScrollBarWidth;
            Rectangle leftRect = remaining; leftRect.Width = leftWidth;
			// The grid area element comes from its cached property rather than from the old
			// children, so the same instance is kept across layouts.
			UIElements.GridAreaUIElement config = this.GridAreaElement;
            config.Rect = leftRect;
            this.ChildElements.Add(gridAreaElement);
            remaining.X += leftWidth; remaining.Width -= leftWidth;
            VerticalSplitterUIElement splitter = UIElement.ExtractExistingElement(oldElements, typeof(VerticalSplitterUIElement), true) as VerticalSplitterUIElement;
            if (splitter == null) splitter = new VerticalSplitterUIElement(this);
            Rectangle splitterRect = remaining; splitterRect.Width = splitterWidth;
            splitter.Rect = splitterRect;
            this.ChildElements.Add(splitter);
            remaining.X += splitterWidth; remaining.Width -= splitterWidth;
            TimelineAreaUIElement chart = UIElement.ExtractExistingElement(oldElements, typeof(TimelineAreaUIElement), true) as TimelineAreaUIElement;
            if (chart == null) chart = new TimelineAreaUIElement(this);
            Rectangle rightRect = remaining; rightRect.Width = rightWidth;
            chart.Rect = rightRect;
            this.ChildElements.Add(chart);

            remaining.X += rightWidth; remaining.Width -= rightWidth;

            // Added only when the ResizeManager reports a scroll bar width. When a horizontal
            // scroll bar exists, the height is reduced by the system scroll bar height so the bar
            // ends above it. Enabled is refreshed from the scroll manager on each layout.
            if (scrollBarWidth > 0) {
                UltraWinScrollBar.ScrollBarUIElement scrollElement = UIElement.ExtractExistingElement(oldElements, typeof(UltraWinScrollBar.ScrollBarUIElement), true) as UltraWinScrollBar.ScrollBarUIElement;
                if (scrollElement == null) scrollElement = new UltraWinScrollBar.ScrollBarUIElement(this, scroll.VScrollBar);
                scrollElement.Enabled = scroll.VScrollEnabled;
                Rectangle scrollbarRect = remaining; scrollbarRect.Width = scrollBarWidth;
                if (sbH) scrollbarRect.Height -= SystemInformation.HorizontalScrollBarHeight;
                scrollElement.Rect = scrollbarRect;
                this.ChildElements.Add(scrollElement);
                remaining.X += scrollBarWidth; remaining.Width -= scrollBarWidth;
            }
        }

        protected override bool OnBeforeDisplayToolTip(IUltraControl ultraControl, UIElement element, ref ToolTipInfo toolTipInfo, ControlUIElementBase.ToolTipTrigger trigger) {
            return GanttView.DisplayToolTipHelper(element, ref toolTipInfo);
        }
        public UltraGanttView GanttView { get { return Control as UltraGanttView; } }
		/// <summary>
		/// Created once on first access and kept for the life of this element.
		/// </summary>
		internal UIElements.GridAreaUIElement GridAreaElement 
        {
			get
			{
				if ( this.gridAreaElement == null )
					this.gridAreaElement = new UIElements.GridAreaUIElement( this );
				return this.gridAreaElement; 
			}
        }
    }
}
/// <summary>
/// Holds the single static ResourceCustomizer that Resources.Customizer returns.
/// </summary>
class ResourceCustomizerLocator
{
    public ResourceCustomizerLocator()
    {
    }

    internal static readonly Infragistics.Shared.ResourceCustomizer Customizer = new Infragistics.Shared.ResourceCustomizer();
}

namespace Infragistics.Win.UltraWinGanttView {

    /// <summary>
    /// Provides methods that allow access to resource strings.
    /// </summary>
    public class Resources
    {
        #region Private Ctor
        private Resources()
        {
        }
        #endregion Private Ctor

        #region Public Properties
        /// <summary>
        /// Returns the ResourceCustomizer associated with this Assembly.
        /// </summary>
        static public Infragistics.Shared.ResourceCustomizer Customizer
        {
            get
            {
                return ResourceCustomizerLocator.Customizer;
            }
        }
        #endregion Public Properties

        #region Methods
        /// <summary>
        /// Retrieves the value in the Assemblies resource that corresponds to the specified string.
        /// </summary>
        /// <param name="name">String name of the resource to load</param>
        /// <param name="args">An array of objects to use for string formatting</param>
        /// <returns>The resource sring</returns>
        static public string GetString(string name, params object[] args)
        {
            return Shared.SR.GetString(name, args);
        }

		static public string GetString(string name)
		{
			return Shared.SR.GetString(name);
		}

		/// <summary>
		/// Retrieves the value in the Assemblies resource that corresponds to the specified string.
		/// </summary>
		/// <param name="name">String name of the resource to load</param>
		/// <returns>An Object</returns>
		static public object GetObject(string name)
		{
            return Shared.SR.GetObject(name);
		}

		#endregion Methods

	}
}

namespace Infragistics.Win.UltraWinGanttView.Internal {
    
    internal static class GanttViewUtilities {
        #region Public helpers:
        /// <summary>
        /// Helper method that retrieves TaskProxy from the specified element, or null if it is not associated with task proxy.
        /// </summary>
        /// <param name="element"></param>
        /// <returns></returns>
        public static TaskProxy ToTaskProxy(UIElement element) {
            UltraWinGrid.UltraGridRow row = element != null ? element.GetContext(typeof(UltraWinGrid.UltraGridRow)) as UltraWinGrid.UltraGridRow : null;
            if (row == null) return null;
            return ToTaskProxy(row);
        }
        /// <summary>
        /// Helper method that retrieves TaskProxy from the specified grig row, or null if it is not associated with task proxy.
        /// </summary>
        /// <param name="row"></param>
        /// <returns></returns>
        public static TaskProxy ToTaskProxy(UltraWinGrid.UltraGridRow row) {
            if (row == null) return null;
            return row.ListObject as TaskProxy;
        }
        #endregion
        #region Private helpers:
        /// <exclude/>
        public static string BuildList(List<string> stringList) {
            if (stringList == null || stringList.Count == 0) {
                return string.Empty;
            }
            StringBuilder builder = new StringBuilder();
            string sep = System.Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator;
            for (int i = 0; i < stringList.Count; i++) {
                builder.Append(stringList[i]);
                if (i < stringList.Count - 1) {
                    builder.AppendFormat("{0} ", sep);
                }
            }
            return builder.ToString();
        }
        /// <exclude/>
        public static UltraWinGrid.UltraGridColumn ColumnFromTaskField(UltraWinGanttView.Grid.GanttViewGrid grid, UltraWinSchedule.TaskField taskField) {
            if (grid == null) return null;
            UltraWinGrid.UltraGridBand band = grid.DisplayLayout.BandZero;
            string key = taskField.ToString();
            if (band == null || !band.columns.Exists(key)) {
                return null;
            }
            return band.Columns[key];
        }
        /// <exclude/>
        public static UltraWinSchedule.TaskField? TaskFieldFromColumn(UltraWinGrid.UltraGridColumn column) {
            if (column == null) return null;
            string taskFieldKey = column.Key;
            if (!Enum.IsDefined(typeof(UltraWinSchedule.TaskField), taskFieldKey)) return null;
            return (UltraWinSchedule.TaskField)Enum.Parse(typeof(UltraWinSchedule.TaskField), taskFieldKey);
        }
        /// <exclude/>
        public static bool IsDateTimeField(UltraWinSchedule.TaskField taskField) {
            switch (taskField) {
                case UltraWinSchedule.TaskField.StartDateTime:
                case UltraWinSchedule.TaskField.EndDateTime:
                case UltraWinSchedule.TaskField.ConstraintDateTime:
                case UltraWinSchedule.TaskField.Deadline:
                    return true;
            }
            return false;
        }
        internal static UltraWinSchedule.Task GetTaskFromGridRow(UltraWinGrid.UltraGridRow row) {
            if (row == null) return null;
            TaskProxy proxy = row.ListObject as TaskProxy;
            if (proxy == null) return null;
            return proxy.Task;
        }
        /// <summary>
        /// ImageProperties covers the image and both background image flags, and CommonBypassProps
        /// adds both back colors to the background image flags.
        /// </summary>
        internal const AppearancePropFlags ImageProperties = (AppearancePropFlags.Image | AppearancePropFlags.ImageBackground | AppearancePropFlags.ImageBackgroundDisabled);
        internal const AppearancePropFlags ImageBackgroundProps = (AppearancePropFlags.ImageBackground | AppearancePropFlags.ImageBackgroundDisabled);
        internal const AppearancePropFlags CommonBypassProps = (AppearancePropFlags.BackColor | AppearancePropFlags.BackColor2 | AppearancePropFlags.ImageBackground | AppearancePropFlags.ImageBackgroundDisabled);
        #endregion
    }
}
namespace Infragistics.Win.UltraWinGanttView.UIElements {
	/// <exclude/>
	public class VerticalSplitterUIElement : SplitterUIElement {
		public VerticalSplitterUIElement(UIElement parent) : base(parent, true) { }

		/// <summary>
		/// Checked with delta 0. A false result skips the base start, so no drag begins.
		/// </summary>
		protected override void OnElementAdjustmentStart(bool isUpDownAdjustment, bool initialUpDownAdjustmentPointInBottomBorder, bool isLeftRightAdjustment, bool initialLeftRightAdjustmentPointInRightBorder) {
			UltraGanttView ganttView = this.Control as UltraGanttView;
			bool result = ganttView.ResizeManager.ProcessSplitterResize(0, GanttViewSplitterDragPhase.Beginning, UIActionNotification.UIAction.BeforeNotification, false);
			if (result) base.OnElementAdjustmentStart(isUpDownAdjustment, initialUpDownAdjustmentPointInBottomBorder, isLeftRightAdjustment, initialLeftRightAdjustmentPointInRightBorder);
		}

		/// <summary>
		/// A false result ends the resize through TerminateSplitterResize(true), but the base
		/// OnNewDeltaX still runs after it.
		/// </summary>
		protected override void OnNewDeltaX(int newDeltaX) {
			UltraGanttView ganttView = this.Control as UltraGanttView;
			bool result = ganttView.ResizeManager.ProcessSplitterResize(newDeltaX, GanttViewSplitterDragPhase.Moving, UIActionNotification.UIAction.ProgressNotification, true);
			// Call our TerminateSplitterResize if we need to abort the resize
			if (!result) ganttView.ResizeManager.TerminateSplitterResize(true);
			base.OnNewDeltaX(newDeltaX);
		}

		/// <summary>
		/// The base applies the final delta only when the ending phase returns true.
		/// </summary>
		public override void ApplyAdjustment(System.Drawing.Point delta) {
			UltraGanttView ganttView = this.Control as UltraGanttView;
			bool result = ganttView.ResizeManager.ProcessSplitterResize(delta.X, GanttViewSplitterDragPhase.Ending, UIActionNotification.UIAction.AfterNotification, true);
			if (result) base.ApplyAdjustment(delta);
		}

		/// <summary>
		/// When hosted in a Gantt view, the getter returns the control's VerticalSplitterEnabled
		/// and ignores a value stored through the setter.
		/// </summary>
		public override bool Enabled {
			get {
				UltraGanttView ganttView = this.Control as UltraGanttView;
				if (ganttView == null) return base.Enabled;
				return ganttView.VerticalSplitterEnabled;
			}
			set { base.Enabled = value; }
		}

        /// <summary>
        /// Falls back to the base role when the control has no Gantt view styling role.
        /// </summary>
        public override AppStyling.UIRole UIRole {
            get {
                UltraGanttView ganttView = this.Control as UltraGanttView;
                UltraGanttViewRole role = ganttView.ComponentRole as UltraGanttViewRole;
                if (role == null) return base.UIRole;
                else return role.GetRole(GanttViewApplicationStylingRole.GanttViewVerticalSplitterBar);
            }
        }

        /// <summary>
        /// Without a Gantt view control the appearance is left unresolved. Otherwise the splitter
        /// appearance is resolved for the Normal state only.
        /// </summary>
        protected override void InitAppearance(ref Infragistics.Win.AppearanceData appearance, ref AppearancePropFlags requestedProps) {
            UltraGanttView ganttView = this.Control as UltraGanttView;
            if (ganttView == null) 
                return;
            ganttView.AppearanceManager.ResolveVerticalSplitterAppearance(AppStyling.RoleState.Normal, ref appearance, ref requestedProps);
        }
	}
}
