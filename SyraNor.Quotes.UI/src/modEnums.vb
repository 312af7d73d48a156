''' <summary>
''' Most common used enumerations
''' </summary>
Friend Module modEnums
    ''' <summary>
    ''' Screen mode with default i.e new quote
    ''' </summary>
    Enum MODE
        ''' <summary>
        ''' Values are set explicitly and 3 is unused. A member added after OPENFORM gets 6.
        ''' </summary>
        EDITFORM = 1
        ADDFORM = 2
        SAVEFORM = 4
        OPENFORM = 5
    End Enum

    Public Enum InfoDialogSize
        Small
        Medium
        Large
        Extra_Large
    End Enum

    Enum DisplayType
        AsInteger
        AsDouble
    End Enum

End Module
