namespace Infragistics.Win.UltraWinGanttView
{
    /// <summary>
    /// Identifies the property of a Gantt view settings object that changed.
    /// </summary>
    public enum GanttViewPropertyIds
    {
        Appearance,
        DateTimeFormat,
        DisplayCompleteThrough,
        DisplayDeadline,
        DisplayDependent,
        DisplayDuration,
        DisplayEndDateTime,
        DisplayName,
        DisplayPercentComplete,
        DisplayPredecessor,
        DisplayStartDateTime,
        DisplayTaskDependencyType,
        DisplayTitle,
        DisplayToolTip,
        Title,
    }
}
