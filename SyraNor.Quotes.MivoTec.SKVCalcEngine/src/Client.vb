' Plain data holder for one life's birth date, age, gender and smoker fields.
Imports SyraNor.Quotes.MivoTec
Public Class Client


    Friend DateOfBirth As Date
    Friend Age As Integer
    Friend Gender As Integer
    Friend SmokerStatus As Integer
    Friend mvaropt As Integer
End Class
