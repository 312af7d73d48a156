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
        ADD = NEW,
        PRINT = PRINTINBACKGROUND,
        Print = PRINTINBACKGROUND,
        SAVE = SAVEINBACKGROUND,
        Save = SAVEINBACKGROUND,

        // Entering a new child from the Personendaten screen: the dialog adds it, not AENDERN's replacement.
        BEARBEITEN = 5
    }
}
