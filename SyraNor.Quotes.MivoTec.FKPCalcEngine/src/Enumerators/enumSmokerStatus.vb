Namespace Enumerators

''' <summary>
''' Smoker is -1, which converts to True as a Boolean; non-smoker is 0.
''' </summary>
Public Enum enumSmokerStatus
    '***Note*** LimestoneRates aims to match this terminology
    Smoker = -1
    NON_SMOKER = 0
End Enum
End Namespace
