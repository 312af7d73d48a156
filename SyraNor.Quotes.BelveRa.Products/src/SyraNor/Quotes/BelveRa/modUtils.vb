Imports System.Globalization
Imports System.Reflection
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.BelveRa.Resources

Namespace Global.SyraNor.Quotes.BelveRa

    ''' <summary>
    ''' Index of the policy holder's component in the engines' per-component results (the GIR
    ''' calculator's SinglePremium holds it in year 1).
    ''' </summary>
    Friend Enum ePolicyLifeComponent
        PolicyHolder = 1
    End Enum

    ''' <summary>
    ''' Helpers shared by the print engines: values in the form a report takes them, names and
    ''' address lines of the quote's people, and texts built from dates.
    ''' </summary>
    Friend Module modUtils

        Private Const ReportDateFormat As String = "dd.MM.yyyy"

        ''' <summary>
        ''' A text for a report. A parameter (isParameter True) takes the text as it is; a formula
        ''' field takes it as a string literal, "text" with its inner quotes doubled.
        ''' </summary>
        Friend Function FormatReportValue(ByVal value As String, Optional ByVal isParameter As Boolean = False) As String
            If value Is Nothing Then value = String.Empty
            If isParameter Then Return value
            Return """" & value.Replace("""", """""") & """"
        End Function

        ''' <summary>
        ''' A date for a report as dd.MM.yyyy, given as a Date or as a date text of the current
        ''' culture; no date gives an empty text.
        ''' </summary>
        Friend Function FormatReportDateValue(ByVal value As Object, Optional ByVal isParameter As Boolean = False) As String
            If value Is Nothing OrElse (TypeOf value Is String AndAlso String.IsNullOrEmpty(CStr(value))) Then
                Return FormatReportValue(String.Empty, isParameter)
            End If
            Return FormatReportValue(CDate(value).ToString(ReportDateFormat, CultureInfo.InvariantCulture), isParameter)
        End Function

        ''' <summary>
        ''' The client's title, first name and surname, joined by single spaces.
        ''' </summary>
        Friend Function GetClientFullName(ByVal client As Client) As String
            If client Is Nothing Then Return String.Empty
            Return JoinNameParts(client.Title, client.FirstName, client.Surname)
        End Function

        ''' <summary>
        ''' The broker's contact person: form of address (0 Herr, 1 Frau), title, first name and
        ''' surname.
        ''' </summary>
        Friend Function GetBrokerFullName(ByVal broker As Broker) As String
            Dim addresse As String = String.Empty
            Select Case broker.ContactPerAddresse
                Case 0
                    addresse = ReportStrings.Herr
                Case 1
                    addresse = ReportStrings.Frau
            End Select
            Return JoinNameParts(addresse, broker.ContactPersonTitle, broker.ContactPerFirstName, broker.ContactPerSurname)
        End Function

        ''' <summary>
        ''' Street and house number of the broker.
        ''' </summary>
        Friend Function GetBrokerStreetAddressLine(ByVal broker As Broker) As String
            Return JoinNameParts(broker.Street, broker.HouseNumber)
        End Function

        ''' <summary>
        ''' Gender code 0 is male and 1 female; any other code is not specified.
        ''' </summary>
        Friend Function GetGenderString(ByVal gender As Integer) As String
            Select Case gender
                Case 0
                    Return ReportStrings.Male
                Case 1
                    Return ReportStrings.Female
                Case Else
                    Return ReportStrings.NotSpecified
            End Select
        End Function

        ''' <summary>
        ''' The version of this print assembly, printed on the quote.
        ''' </summary>
        Friend Function GetPrintEngineVersion() As String
            Return GetType(modUtils).Assembly.GetName().Version.ToString()
        End Function

        ''' <summary>
        ''' The date built from day, month and year; a day past the month's end becomes its last
        ''' day (31 April gives 30 April). Returned as a date text of the current culture.
        ''' </summary>
        Friend Function RepairDate(ByVal day As Integer, ByVal month As Integer, ByVal year As Integer) As String
            Return CStr(New Date(year, month, Math.Min(day, Date.DaysInMonth(year, month))))
        End Function

        ''' <summary>
        ''' The formula text of a payment period from startDate to endDate: the end date and the
        ''' whole years (and remaining months) between them, e.g. "01.03.2040 (20 Jahre 2 Monate)".
        ''' </summary>
        Friend Function BuildPremiumPaymentPeriodText(ByVal endDate As Date, ByVal startDate As Date) As String
            Dim months As Integer = (endDate.Year - startDate.Year) * 12 + endDate.Month - startDate.Month
            If endDate.Day < startDate.Day Then months -= 1
            Dim duration As String = CStr(months \ 12) & " " & ReportStrings.Years
            If months Mod 12 = 1 Then
                duration &= " 1 " & ReportStrings.Month
            ElseIf months Mod 12 > 1 Then
                duration &= " " & CStr(months Mod 12) & " " & ReportStrings.Months
            End If
            Return FormatReportValue(endDate.ToString(ReportDateFormat, CultureInfo.InvariantCulture) & " (" & duration & ")", False)
        End Function

        Private Function JoinNameParts(ByVal ParamArray parts() As String) As String
            Return String.Join(" ", parts.Where(Function(part) Not String.IsNullOrWhiteSpace(part)).Select(Function(part) part.Trim()))
        End Function

    End Module

End Namespace
