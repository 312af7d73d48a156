Option Strict On

''' <summary>
''' The rest of the helpers (linked from the GNB engine) are in SharedFunctionality.vb of SyraNor.Quotes.MivoTec.GenCalcEngine.
''' </summary>
Partial Friend Class SharedFunctionality

    ''' <summary>
    ''' Turns a date of birth given as day-month-year ("05-03-1970", also with dots or slashes)
    ''' into the current culture's short date text, which CDate reads back as the same day.
    ''' </summary>
    Public Shared Function ReformatDOB(ByVal dateOfBirth As String) As String
        Dim parsed As Date = Date.ParseExact(dateOfBirth, {"dd-MM-yyyy", "dd.MM.yyyy", "dd/MM/yyyy"},
                                             Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None)
        Return parsed.ToString("d")
    End Function

End Class
