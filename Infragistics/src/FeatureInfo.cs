namespace Infragistics
{
	using System;
	using System.Resources;
	using System.ComponentModel.Design;
	using Infragistics.Win;


	/// <summary>
	/// Useful information about this Namespace's features.
	/// </summary>
	static internal class FeatureInfo
	{
		

		// Version string for 9.2
		internal const string Version_9_2 = "9.2";

		// Version string for 10.1
		internal const string Version_10_1 = "10.1";

		// Name string for the ColumnMovingIndicators feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_ColumnMovingIndicators = "ColumnMovingIndicators";

		// Name string for the ControlContainerEditor feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_ControlContainerEditor = "ControlContainerEditor";

		// Name string for the RowSelectorStateSpecificImages feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_RowSelectorStateSpecificImages = "RowSelectorStateSpecificImages";

		// Name string for the UltraTilePanel feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_UltraTilePanel = "UltraTilePanel";

		// Name string for the UltraTimeLineView feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_UltraTimeLineView = "UltraTimeLineView";

		// Name string for the 'ActiveCellAppearance' feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_CellActiveAppearance = "CellActiveAppearance";

		// Name string for the 'AutoSuggestFilterMode' feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_AutoSuggestFilterMode = "AutoSuggestFilterMode";

		// Name string for the 'UltraGanttView' feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_UltraGanttView = "UltraGanttView";

		// Name string for the 'TaskSettings' sub-feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string SubFeatureName_UltraGanttView_TaskSettings = "TaskSettings";

		// Name string for the 'UltraSplitter' feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_UltraSplitter = "UltraSplitter";

		// Name string for the 'ActivityIndicator' feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_ActivityIndicator = "ActivityIndicator";

		// Name string for the 'UltraMessageBox' feature, which supporting classes may want to use to 
		// access feature resolver, informational messages etc.
		internal const string FeatureName_UltraMessageBox = "UltraMessageBox";
	}
}
