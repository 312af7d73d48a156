' Holds Friend load values for one set of benefits, with no behaviour.
Imports SyraNor.Quotes.MivoTec
Public Class Benefits

    Friend mvarloadlifeper As Double
    Friend mvarloadlifemill As Double
    Friend mvarloadlifemillyears As Double
    Friend mvarloadsiper As Double
    Friend mvarloadCDBper As Double

End Class
