''' <summary>
''' Client details. AgeNext is filled in by Quote.PrepareQuoteForCalculation from the plan start
''' date.
''' </summary>
Friend Class Client

    'Holds the clients age at next birthday  @ sStartDate
    '(This can be set to the quotes start date if required)
    Friend AgeNext As Integer

    'Holds gender
    Friend Gender As SyraNor.Quotes.MivoTec.FKPCalcEngine.Enumerators.EnumGender

    'Holds smoker status
    Friend SmokerStatus As SyraNor.Quotes.MivoTec.FKPCalcEngine.Enumerators.enumSmokerStatus

End Class
