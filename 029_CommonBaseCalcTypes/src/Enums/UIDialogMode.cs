namespace Common_Base_Calc.Types.Enums
{
    /// <summary>
    /// The background modes print or save without an edit dialog.
    /// </summary>
    public enum UIDialogMode
    {
        NEW = 0,
        EDIT = 1,
        DELETE = 2,
        PRINTINBACKGROUND = 3,
        SAVEINBACKGROUND = 4,

        // Further names for the values above, as the callers and saved files use them.
        AENDERN = EDIT,
        BEARBEITEN = EDIT,
        ADD = NEW,
        PRINT = PRINTINBACKGROUND,
        Print = PRINTINBACKGROUND,
        SAVE = SAVEINBACKGROUND,
        Save = SAVEINBACKGROUND
    }
}
