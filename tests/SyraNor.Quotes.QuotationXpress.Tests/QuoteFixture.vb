Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Settings
Imports SyraNor.Quotes.QuariNia.Validation

' The engines load their rates once per process into shared tables; the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The settings the quote program hands the calculator (business rules on, recalculation on) over
''' the shipped Rates database, which the build makes in SyraNorData beside the test assembly, and
''' the people of a quote.
''' </summary>
Friend Module QuoteFixture
    Friend Function Settings() As ConfigSettings
        Return New ConfigSettings With {.ApplyBusinessRules = True, .IsRecalculating = True,
            .RatesDatabaseFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SyraNorData", "RDD_MASTER")}
    End Function

    ''' <summary>
    ''' A non-smoking office worker (occupation class and group 1) of the given age at the start
    ''' date, born three months before that birthday.
    ''' </summary>
    Friend Function NewClient(startDate As Date, age As Integer, Optional gender As String = "0") As Client
        Return New Client With {.FirstName = "Jonas", .Surname = "Keller", .Gender = gender, .IsNonSmoker = True,
            .DateOfBirth = startDate.AddYears(-age).AddMonths(-3),
            .OccupationDetails = New OccupationInfo With {.Occupation = "Architekt", .OccupationId = 1, .OccupationClass = 1, .OccupationGroup = 1}}
    End Function

    ''' <summary>
    ''' The codes and texts of a validation result, to show why a quote was refused.
    ''' </summary>
    Friend Function Describe(result As ValidationResult) As String
        If result Is Nothing Then Return "(none)"
        Return String.Join("; ", result.Messages.Select(Function(m) m.Code & " " & m.RelatesTo & ": " & m.DisplayText))
    End Function

    ''' <summary>
    ''' Fails with the messages unless both validations passed.
    ''' </summary>
    Friend Sub AssertValid(input As ValidationResult, output As ValidationResult)
        Assert.True(input.IsValid, "input: " & Describe(input))
        Assert.True(output IsNot Nothing AndAlso output.IsValid, "output: " & Describe(output))
    End Sub
End Module

''' <summary>
''' Runs each test in the culture the program's Main sets, in which the engines read their
''' day-month-year dates.
''' </summary>
Public MustInherit Class QuoteTest
    Implements IDisposable

    Private ReadOnly culture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Protected Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = culture
    End Sub
End Class
