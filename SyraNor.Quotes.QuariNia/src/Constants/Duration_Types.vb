Namespace Constants

    ''' <summary>
    ''' Meaning of an input's DurationCode: RetirementAgeOrTerm holds an end age (0) or a term in
    ''' years (1).
    ''' </summary>
    Public Enum Duration_Types
        EndAge = 0
        Term = 1
    End Enum

End Namespace
