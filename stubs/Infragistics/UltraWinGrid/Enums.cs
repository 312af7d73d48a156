// Stand-in for the Infragistics WinForms controls: grid enumerations.
namespace Infragistics.Win.UltraWinGrid
{
    public enum Activation { AllowEdit, ActivateOnly, NoEdit, Disabled }
    public enum AllowAddNew { Default, No, Yes, KeepRowsAtBottom, FixedAddRowOnTop, FixedAddRowOnBottom, TemplateOnTop, TemplateOnBottom, TemplateOnTopWithTabRepeat, TemplateOnBottomWithTabRepeat }
    public enum AllowColMoving { Default, NotAllowed, WithinBand, WithinGroup }
    public enum AllowColSizing { Default, None, Free, Synchronized }
    public enum AllowColSwapping { Default, NotAllowed, WithinBand, WithinGroup }
    public enum AllowGroupMoving { Default, NotAllowed, WithinBand }
    public enum AllowGroupSwapping { Default, NotAllowed, WithinBand }
    public enum AllowMultiCellOperation { Default, None, Copy, Cut, Paste, Delete, Undo, Redo, All }
    public enum AllowRowSummaries { Default, False, True, BasedOnDataType, SingleSummary, SingleSummaryBasedOnDataType }
    public enum AutoFitStyle { None, ResizeAllColumns, ExtendLastColumn }
    public enum CellClickAction { Default, Edit, RowSelect, CellSelect, EditAndSelectText }
    public enum CellDisplayStyle { Default, FullEditorDisplay, FormattedText, PlainText }
    public enum ColumnAutoSizeMode { Default, None, VisibleRows, SiblingRowsOnly, AllRowsInBand }
    /// <summary>
    /// The library's ColumnStyle has more members than these, Color and DoubleWithSpin among them.
    /// </summary>
    public enum ColumnStyle
    {
        Default, Edit, EditButton, CheckBox, TriStateCheckBox, DropDown, DropDownList, DropDownValidate, Button, DropDownCalendar,
        Date, DateWithoutDropDown, DateTime, DateTimeWithoutDropDown, Time, TimeWithSpin, Currency, CurrencyNonNegative, CurrencyPositive,
        Double, DoubleNonNegative, DoublePositive, Integer, IntegerNonNegative, IntegerPositive, Image, URL, FormattedText
    }
    public enum FixedRowIndicator { Default, None, Button, Image }
    public enum GroupByRowExpansionStyle { Default, Disabled, DoubleClick, ExpansionIndicator, ExpansionIndicatorAndDoubleClick }
    public enum HeaderClickAction { Default, Select, SortSingle, SortMulti, ExternalSortSingle, ExternalSortMulti }
    public enum MergedCellStyle { Default, Never, Always, OnlyWhenSorted }
    public enum RowConnectorStyle { Default, None, Dotted, Dashed, Solid, Inset, Raised }
    public enum RowLayoutSizing { Default, None, Horizontal, Vertical, Both }
    public enum RowLayoutStyle { None, ColumnLayout, GroupLayout }
    public enum RowSizing { Default, Fixed, Free, Sychronized, AutoFixed, AutoFree }
    public enum ScrollBounds { ScrollToLastItem, ScrollToFill }
    public enum ScrollStyle { Deferred, Immediate }
    public enum Scrollbars { Default, None, Horizontal, Vertical, Both, Automatic }
    public enum SelectType { Default, None, Single, Extended, SingleAutoDrag, ExtendedAutoDrag }
    public enum SortIndicator { Default, None, Ascending, Descending, Disabled }
    public enum SpecialRowSeparator { Default, None, TemplateAddRow, FixedRows, FilterRow, SummaryRow, All }
    [System.Flags]
    public enum SummaryDisplayAreas { Default = 0, None = 1, Top = 2, TopFixed = 4, Bottom = 8, BottomFixed = 16, InGroupByRows = 32, GroupByRowsFooter = 64, RootRowsFootersOnly = 128, HideDataRowFooters = 256 }
    public enum SummaryPosition { Left, Right, Center, UseSummaryPositionColumn }
    public enum SummaryType { Average, Count, Formula, Maximum, Minimum, Sum, Custom }
    public enum SupportDataErrorInfo { Default, None, RowsOnly, CellsOnly, RowsAndCells }
    public enum TabNavigation { NextCell, NextControl, NextControlOnLastCell }
    public enum TipStyle { Default, Show, Hide }
    public enum ViewStyle { SingleBand, MultiBand }
    public enum ViewStyleBand { Vertical, Horizontal, OutlookGroupBy }
    /// <summary>
    /// Only part of the library's actions are listed here; it also has page-up, page-down and
    /// drop-down actions, among others.
    /// </summary>
    public enum UltraGridAction
    {
        ActivateCell, AboveCell, BelowCell, NextCell, PrevCell, FirstCellInRow, LastCellInRow, NextRow, PrevRow, FirstRowInBand, LastRowInBand,
        EnterEditMode, ExitEditMode, CommitRow, DeleteRows, UndoCell, UndoRow, ToggleCellSel, ToggleRowSel, ExpandRow, CollapseRow
    }
    public enum ErrorType { Data, Generic, Printing, Export }
}
