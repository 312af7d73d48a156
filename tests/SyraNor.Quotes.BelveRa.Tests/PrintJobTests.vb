Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports iTextSharp.text.pdf
Imports SyraNor.Quotes.BelveRa
Imports SyraNor.Quotes.MivoTec.BUSCalcEngine
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine.Enumerators
Imports SyraNor.Quotes.MivoTec.RLSCalcEngine
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports CommissionOptions = SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions
Imports FKPCalculator = SyraNor.Quotes.MivoTec.FKPCalcEngine.Calculator
Imports GIRCalculator = SyraNor.Quotes.MivoTec.GIRCalcEngine.Calculator
Imports GNBCalculator = SyraNor.Quotes.MivoTec.GenCalcEngine.Calculator
Imports GNPCalculator = SyraNor.Quotes.MivoTec.GNPCalcEngine.Calculator
Imports GNRCalculator = SyraNor.Quotes.MivoTec.GNRCalcEngine.Calculator
Imports SKVCalculator = SyraNor.Quotes.MivoTec.SKVCalcEngine.Calculator

' The engines load their rates once per process into shared tables; the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The shipped Rates database (made by the build in SyraNorData beside the test assembly), the
''' quote's people, and the text of a written PDF.
''' </summary>
Friend Module PrintFixture
    ''' <summary>
    ''' The folder is resolved from the AppDomain base directory rather than the working directory,
    ''' so the tests find the rates data wherever the runner loads the test assembly from.
    ''' </summary>
    Friend ReadOnly Property RatesFolder As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SyraNorData")
        End Get
    End Property

    ''' <summary>
    ''' Every engine in this file is pointed at this same database name and password through its
    ''' RatesDB properties, so all tests read one shared set of rates.
    ''' </summary>
    Friend Const RatesName As String = "RDD_MASTER"
    Friend Const RatesPassword As String = "<rates-db-password>"

    ''' <summary>
    ''' The tests expect the print to render these contact fields with the salutation "Frau"
    ''' (address form 1) ahead of the first name and surname.
    ''' </summary>
    Friend Function NewBroker() As Broker
        Return New Broker With {.CompanyLine1 = "Finanzkontor Nord", .ContactPerAddresse = 1, .ContactPerFirstName = "Erika",
            .ContactPerSurname = "Brandt", .Street = "Hafenstrasse", .HouseNumber = "12", .PostCode = "20457", .Town = "Hamburg"}
    End Function

    ''' <summary>
    ''' Only the name and birth date vary between tests; every client is a non-smoker with the same
    ''' occupation, so the engines' smoker inputs agree with the client printed.
    ''' </summary>
    Friend Function NewClient(firstName As String, surname As String, dateOfBirth As Date) As Client
        Return New Client With {.FirstName = firstName, .Surname = surname, .DateOfBirth = dateOfBirth, .IsNonSmoker = True,
            .OccupationDetails = New OccupationInfo With {.Occupation = "Architekt"}}
    End Function

    ''' <summary>
    ''' The text shown on the PDF's pages, one line per text run, in page order.
    ''' </summary>
    Friend Function PdfText(file As String) As String
        ' The reader is opened on the file path and closed once the pages are read, so Dispose can
        ' delete the output folder.
        Dim reader As New PdfReader(file)
        Dim text As New System.Text.StringBuilder
        ' iText numbers pages from 1, so the loop runs to NumberOfPages inclusive.
        For page = 1 To reader.NumberOfPages
            ' Helvetica text is written in WinAnsi (code page 1252) as "(...) Tj" runs.
            Dim content = System.Text.Encoding.GetEncoding(1252).GetString(reader.GetPageContent(page))
            ' The pattern captures the literal string operand of each Tj operator and allows
            ' backslash escapes inside it, so "(Term: 20) Tj" yields "Term: 20" and an escaped ")"
            ' does not end the run early; text drawn with TJ arrays or hex strings is not
            ' captured.
            For Each run As Match In Regex.Matches(content, "\(((?:\\.|[^\\)])*)\)\s*Tj")
                ' A backslash and the character after it are reduced to that character, so "a\)b"
                ' becomes "a)b". Each run then ends with a line feed, which lets tests anchor on a
                ' whole line, as with "SurrenderValues" & vbLf.
                text.Append(Regex.Replace(run.Groups(1).Value, "\\(.)", "$1")).Append(vbLf)
            Next
        Next
        reader.Close()
        Return text.ToString()
    End Function

    ''' <summary>
    ''' This opens its own reader just to count pages; the merge tests use it to compare the quote
    ''' file with the merged file.
    ''' </summary>
    Friend Function PageCount(file As String) As Integer
        Dim reader As New PdfReader(file)
        Dim count = reader.NumberOfPages
        reader.Close()
        Return count
    End Function

    ''' <summary>
    ''' Regex.Escape makes characters such as "/", "." and "€" match literally. Matches don't
    ''' overlap, so the tests can count how many times a figure or COBE appears, which tells whether
    ''' a subreport was printed.
    ''' </summary>
    Friend Function Occurrences(text As String, value As String) As Integer
        Return Regex.Matches(text, Regex.Escape(value)).Count
    End Function
End Module

''' <summary>
''' Runs each test in the culture the program's Main sets, which the engines and the print read
''' their day-month-year dates in, with its own output folder, removed afterwards.
''' </summary>
Public MustInherit Class PrintTest
    Implements IDisposable

    ''' <summary>
    ''' The folder gets a new GUID name for every instance; xUnit creates one instance per test, so
    ''' each test writes its files into its own folder.
    ''' </summary>
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "BelveRaTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Field initialisers run before the constructor body, so this captures the runner's culture
    ''' before the constructor replaces it.
    ''' </summary>
    Private ReadOnly culture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Protected Sub New()
        ' In de-DE, dates print as day.month.year and amounts use "." for thousands and "," for
        ' decimals, for example "2.400,00 €", which is what the assertions expect.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Directory.CreateDirectory(Folder)
    End Sub

    ''' <summary>
    ''' Dispose undoes the constructor in reverse: it restores the culture captured at construction,
    ''' then removes the folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = culture
        ' The recursive delete also removes every PDF, merged file and RTF the test wrote.
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' Each test calls Print, which recalculates on the shared Calculator field before printing, so the
''' assertions can compare the print with that engine's results.
''' </summary>
Public Class RlsPrintTests
    Inherits PrintTest

    Private Calculator As New RLSCalculator

    ''' <summary>
    ''' A term life cover of 100000 for 20 years on one non-smoking life of 40, calculated as the
    ''' quote handler sets it up, then printed.
    ''' </summary>
    Private Function Print(options As PrintOptions) As String
        ' The rates location, product, commission, life and cover are all set on the engine before
        ' Calculate, and PrintQuoteRLS is given both the quote and the calculated engine.
        Dim input As New RLS_Input(Calculator_Types.RLS_Optimal)
        input.PolicyOwner = NewClient("Jonas", "Keller", New Date(1984, 6, 15))
        ' The policy owner is also the single life assured, so the insured name printed is the
        ' owner's.
        input.LifeAssured1 = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        Calculator.RatesDBName = RatesName
        Calculator.RatesDBPath = RatesFolder
        Calculator.RatesDBPassword = RatesPassword
        ' The product ID is taken from the input so that the engine rates the same product the
        ' quote carries.
        Calculator.ProductID = input.ProductId
        Calculator.BrokerCommissionCode = CommissionOptions.VP
        Calculator.LifeAssured1_IsNonSmoker = True
        ' The age is given explicitly and matches the birth date: the start year less the birth
        ' year is 41, but the June birthday has not yet come by the April start, so the age at
        ' commencement is 40.
        Calculator.LifeAssured1_AgeAtCommencement = 40
        Calculator.LifeAssured1_DateOfBirth = input.LifeAssured1.DateOfBirth
        ' PolicyStartDate on the input is nullable; it was set above, so .Value is present.
        Calculator.PolicyStartDate = input.PolicyStartDate.Value
        ' The test expects a 20-year term to print a policy end date 20 years after the start
        ' date, with the same day and month.
        Calculator.PolicyTerm = 20
        Calculator.CalculationMode = MivoTec.RLSCalcEngine.Enumerators.RLSCalculationMode.Standard
        Calculator.CalculationBasis = 0
        Calculator.Life1LifeCover = 100000
        Calculator.Life1LifeCoverRatio = 1
        Calculator.PremiumFrequency = 0
        Calculator.BenefitBasis = 0
        Calculator.IndexationRate = 0
        ' Calculate has to run before PrintQuoteRLS; the test expects the premiums and sum assured
        ' on the print to equal this engine's results.
        Calculator.Calculate()
        Return New PrintJob().PrintQuoteRLS(New RLS_Quote With {.Input = input}, NewBroker(), options, Calculator).PrintFileName
    End Function

    <Fact>
    Public Sub QuoteIsPrintedToAPdfWithItsFigures()
        Dim file = Print(New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder})

        ' The file is expected to land directly in the OutputPath folder, under a .pdf name chosen
        ' by the print job.
        Assert.Equal(Folder, Path.GetDirectoryName(file))
        Assert.EndsWith(".pdf", file)
        Dim text = PdfText(file)
        Assert.Contains("RISIKOLEBEN", text)
        Assert.Contains("InsuredName: Jonas Keller", text)
        Assert.Contains("CommDate: 01.04.2025", text)
        Assert.Contains("PolicyEndDate: 01.04.2045", text)
        Assert.Contains("BrokerName: Frau Erika Brandt", text)
        ' The expected amounts come from the engine's own results through ToEuroStringFormat in
        ' the de-DE culture, so the assertion checks the print against the calculation rather than
        ' against fixed figures.
        Assert.Contains("Premium: " & Calculator.RegularPremium.ToEuroStringFormat(), text)
        Assert.Contains("AnnualPremium: " & Calculator.AnnualPremium.ToEuroStringFormat(), text)
        Assert.Contains("SumAssuredLife: " & Calculator.Life1SumAssured.ToEuroStringFormat(), text)
        Assert.Contains("Term: 20", text)
        Assert.Contains("COBE: XLAF/XLHM", text)
    End Sub

    <Fact>
    Public Sub ProductInformationIsFilledOnlyWhenItIsPrinted()
        ' The IPID subreport repeats the COBE when the product information is printed.
        Dim withPib = PdfText(Print(New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder}))
        ' The first print leaves IsPrintingPIB at its default; the count of 2 below shows that the
        ' default prints the product information.
        Dim withoutPib = PdfText(Print(New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder, .IsPrintingPIB = False}))

        ' The COBE appears once in the quote body and once more in the IPID subreport, so the
        ' count drops to 1 when IsPrintingPIB is False.
        Assert.Equal(2, Occurrences(withPib, "XLAF/XLHM"))
        Assert.Equal(1, Occurrences(withoutPib, "XLAF/XLHM"))
    End Sub

    <Fact>
    Public Sub ExcelOutputIsExportedAsAWordDocument()
        ' Asking for Excel output is expected to produce a .doc file.
        Dim file = Print(New PrintOptions With {.OutputType = OutputType.Excel, .OutputPath = Folder})

        Assert.EndsWith(".doc", file)
        ' The .doc file is read as plain text because its content is RTF, which starts with
        ' "{\rtf" and keeps the report's field lines readable.
        Dim document = IO.File.ReadAllText(file)
        Assert.StartsWith("{\rtf", document)
        Assert.Contains("COBE: XLAF/XLHM", document)
    End Sub

End Class

Public Class BusPrintTests
    Inherits PrintTest

    ''' <summary>
    ''' The engine is kept in a field so that each test can compare the printed premium and benefit
    ''' with the engine's results after Print.
    ''' </summary>
    Private Calculator As New BUSCalculator

    ''' <summary>
    ''' A monthly benefit of 1000 to age 65 with three months' deferral for a non-smoker of 40.
    ''' </summary>
    Private Function Print(printoutType As PrintoutType) As String
        Dim input As New BUS_Input
        input.PolicyOwner = NewClient("Lena", "Vogt", New Date(1984, 6, 15))
        input.LifeAssured = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        ' The claim end age is set to 65 on the input here and on the engine below; the two values
        ' agree.
        input.ClaimEndAge = 65
        Calculator.RatesDBName = RatesName
        Calculator.RatesDBpath = RatesFolder
        Calculator.RatesDBpassword = RatesPassword
        Calculator.BrokerCommissionCode = CommissionOptions.VP
        Calculator.OccupationalClass = 1
        Calculator.LifeAssured_IsNonSmoker = True
        Calculator.LifeAssured_AgeAtCommencement = 40
        Calculator.LifeAssured_DateOfBirth = input.LifeAssured.DateOfBirth
        Calculator.PolicyStartDate = input.PolicyStartDate.Value
        Calculator.ClaimEndAge = 65
        Calculator.CoverageEndAge = 65
        ' The test expects deferral code 1 to print as "3 Monate" on the long report.
        Calculator.DeferredPeriod = 1
        Calculator.CalculationBasis = 0
        Calculator.CalculationBasisAmount = 1000
        Calculator.PremiumFrequency = 0
        Calculator.CalculationMode = 0
        Calculator.Calculate()
        ' Only PrintoutType changes between the tests, so the same calculation is printed once as
        ' a long report and once as a short one.
        Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder, .PrintoutType = printoutType}
        Return New PrintJob().PrintQuoteBUS(New BUS_Quote With {.Input = input}, NewBroker(), options, Calculator).PrintFileName
    End Function

    <Fact>
    Public Sub LongReportCarriesTheQuoteTheProductInformationAndThePremiumHolidayTable()
        ' The long report prints the quote, the IPID product information and a premium holiday
        ' table whose bands include "2 bis 5" and "16 und mehr".
        Dim text = PdfText(Print(PrintoutType.LongReport))

        Assert.Contains("ReportType: Ausführliches Angebot", text)
        Assert.Contains("InsuredName: Lena Vogt", text)
        Assert.Contains("MonthlyIncome: " & Calculator.MonthlyBenefit.ToEuroStringFormat(), text)
        Assert.Contains("DeferredPeriod: 3 Monate", text)
        Assert.Contains("PaymentFreq: monatliche", text)
        ' The IPID subreport repeats the premium as a formula and drops the frequency's last letter.
        Assert.Equal(2, Occurrences(text, "Premium: " & Calculator.Premium.ToEuroStringFormat()))
        ' The trailing line feed makes sure this matches the whole value "monatlich" and not the
        ' start of "monatliche" on the quote's line.
        Assert.Contains("PaymentFreqNoe: monatlich" & vbLf, text)
        Assert.Contains("2 bis 5", text)
        Assert.Contains("16 und mehr", text)
    End Sub

    <Fact>
    Public Sub ShortReportIsChosenByThePrintoutType()
        Dim text = PdfText(Print(PrintoutType.ShortReport))

        Assert.Contains("ReportType: Kurzangebot", text)
        ' A single occurrence of the premium shows that the short report prints no IPID subreport;
        ' the missing band row shows it has no premium holiday table.
        Assert.Equal(1, Occurrences(text, "Premium: " & Calculator.Premium.ToEuroStringFormat()))
        Assert.DoesNotContain("16 und mehr", text)
    End Sub

End Class

Public Class FkpPrintTests
    Inherits PrintTest

    ''' <summary>
    ''' The FKP engine takes dates and amounts as strings in day-month-year form and calculates
    ''' through RunCalcCode, not Calculate.
    ''' </summary>
    Private Calculator As New FKPCalculator

    ''' <summary>
    ''' A single premium of 10000 in the APM fund for a life of 40 to age 65 (a term of 300
    ''' months), printed with the product and fund sheets merged in.
    ''' </summary>
    Private Function Print() As String
        Dim input As New FKP_Input
        input.PolicyOwner = NewClient("Paul", "Richter", New Date(1985, 3, 15))
        input.LifeAssured = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        ' For a life of 40 who retires at 65, the term is 25 years, which is 300 months.
        input.RetirementAgeOrTerm = 65
        input.FundSelection = FundSelection.APMOnly
        input.APMFundPercentage = 100
        Calculator.RatesDBName = RatesName
        Calculator.RatesDBPath = RatesFolder
        Calculator.RatesDBPassword = RatesPassword
        ' The birth date and start date are the input's dates written as dd-MM-yyyy strings; with
        ' a March birthday already passed by the April start, the age is 40.
        Calculator.NumberAge = "15-03-1985"
        Calculator.sexind = 0
        Calculator.DateStart = "01-04-2025"
        Calculator.SPrem = "10000"
        Calculator.GuaranteedPeriod = 0
        Calculator.AgeOrTerm = 0
        Calculator.RetAge = "65"
        Calculator.Fundgrowth = 6
        Calculator.GrowthSelection = 0
        ' Every top-up, partial surrender and regular increase is zero, so the projection covers
        ' the single premium only.
        Calculator.SPremTopUp1Mth = "0"
        Calculator.SPremTopUp1 = "0"
        Calculator.SPremTopUp2Mth = "0"
        Calculator.SPremTopUp2 = "0"
        Calculator.SPremParSurr1Mth = "0"
        Calculator.SPremParSurr1 = "0"
        Calculator.SPremParSurr2Mth = "0"
        Calculator.SPremParSurr2 = "0"
        Calculator.SPremRegInc = "0"
        Calculator.SPremRegInc_Freq = 12
        Calculator.SPremRegIncStartMth = "0"
        Calculator.SPremRegIncEndMth = "0"
        ' PartSurrs takes the commission option here, as it does in the GFV, GNR, GNB and GNP
        ' setups.
        Calculator.PartSurrs = CommissionOptions.VP
        Calculator.APM_Percentage = 100
        ' Merging with OutputFileName "fkp.pdf" leaves three files in the folder: the quote
        ' "fkp.pdf", the fund sheets "fkpFundsDoc.pdf" and the merged "fkpFinal.pdf", which the
        ' print returns.
        Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder, .OutputFileName = "fkp.pdf",
            .PrintoutType = PrintoutType.AdviserCopy, .IsMergingProdFundPdfs = True,
            .FundDocsPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FundPdfs")}
        Calculator.RunCalcCode()
        Return New PrintJob().PrintQuoteFKP(New FKP_Quote With {.Input = input}, NewBroker(), options, Calculator).PrintFileName
    End Function

    <Fact>
    Public Sub QuoteComesFirstThenTheProductAndFundSheetsOfItsTermBand()
        Dim file = Print()

        ' "Final" is inserted before the extension of OutputFileName, so "fkp.pdf" becomes
        ' "fkpFinal.pdf".
        Assert.Equal(Path.Combine(Folder, "fkpFinal.pdf"), file)
        Dim quotePages = PageCount(Path.Combine(Folder, "fkp.pdf"))
        ' The fund document holds three pages: the product sheet and two fund sheets for the term
        ' band.
        Assert.Equal(3, PageCount(Path.Combine(Folder, "fkpFundsDoc.pdf")))
        ' The merged file has exactly the quote's pages plus the three sheet pages, so nothing is
        ' dropped or repeated in the merge.
        Assert.Equal(quotePages + 3, PageCount(file))
        Dim text = PdfText(file)
        ' The COBE is looked up with the engine's own value, so the check follows whatever code
        ' the engine reports.
        Dim cobe = text.IndexOf("COBE: " & Calculator.GetCOBE())
        Dim productSheet = text.IndexOf("Produktinformation FKP - EB 30J")
        ' InRange from 0 to the product sheet's position checks two things: the COBE line is
        ' present (not -1), and the quote text comes before the sheets.
        Assert.InRange(cobe, 0, productSheet)
        ' The fund sheet has to come after the product sheet, and both carry the "EB 30J" band.
        Assert.True(productSheet < text.IndexOf("Fondsinformation ANLAGEPOLITIK_MANAGEMENT - EB 30J"))
        Assert.Contains("Fondsinformation ANLAGESTRATEGIE_GARANT - EB 30J", text)
        ' The FKP print shows this single premium without decimals, whereas the GIR and GNB prints
        ' show ",00".
        Assert.Contains("SinglePrem: 10.000 €", text)
    End Sub

End Class

''' <summary>
''' The GFV test builds the engine locally and checks the print against fixed figures instead of the
''' engine's properties.
''' </summary>
Public Class GfvPrintTests
    Inherits PrintTest

    <Fact>
    Public Sub QuoteIsPrintedWithItsPremiumBenefitAndSumAssuredBands()
        ' A monthly benefit of 1000 for a life of 40 to age 65, group A, six months' deferral.
        Dim input As New GFV_Input(Calculator_Types.GFV)
        ' With a June birthday, the age last birthday at the April start is 40, which matches
        ' iAgeLast below.
        input.PolicyOwner = NewClient("Mia", "Hoffmann", New Date(1984, 6, 15))
        input.LifeAssured = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        input.RetirementAge = 65
        ' The input carries deferral code 1, while the engine is given SixMonths; the print is
        ' expected to show "6 Monate".
        input.DeferredPeriodCode = 1
        Dim calculator As New GFVCalculator
        calculator.RatesDBName = RatesName
        calculator.RatesDBPath = RatesFolder
        calculator.RatesDBPassword = RatesPassword
        calculator.ProductType = GF_Types.GF_GFV
        calculator.iAgeLast = 40
        ' The policy term of 25 is retirement age 65 minus age 40.
        calculator.iPolicyTerm = 25
        calculator.iOccupationalGroup = GFVOccupationalGroup.A
        calculator.iRetirementAge = CessationAge.SixtyFive
        calculator.DeferredPeriodCode = GFVDeferredPeriodCode.SixMonths
        calculator.iFrequency = eFreq.Monthly
        calculator.iQuotetype = QuoteType.MonthlyBenefit
        calculator.dCalcBasedOn = 1000
        calculator.PartSurrs = CommissionOptions.VP
        calculator.Calculate()
        Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder}

        Dim text = PdfText(New PrintJob().PrintQuoteGFV(New GFV_Quote With {.Input = input}, NewBroker(), options, calculator).PrintFileName)

        Assert.Contains("Grundfähigkeitsversicherung", text)
        Assert.Contains("InsuredName: Mia Hoffmann", text)
        ' The expected gross premium of 31 is a fixed figure from the shipped rates, unlike the
        ' RLS and BUS tests, which read the premium from the engine.
        Assert.Contains("GrossPrem: " & 31.0.ToEuroStringFormat(), text)
        Assert.Contains("BenefitPerMth: " & 1000.0.ToEuroStringFormat(), text)
        Assert.Contains("DeferredPeriod: 6 Monate", text)
        ' The policy end date is the 65th birthday, and the maturity age date is the first of the
        ' following month.
        Assert.Contains("PolicyEndDate: 15.06.2049", text)
        Assert.Contains("MaturityAgeDate: 01.07.2049", text)
        Assert.Contains("COBE: EZ1F/EYAP", text)
        ' Only the label of the 16-plus amount is checked, not its value.
        Assert.Contains("Amount16Plus: ", text)
    End Sub

End Class

Public Class GirPrintTests
    Inherits PrintTest

    <Fact>
    Public Sub QuoteIsMergedWithTheSheetsOfItsShortTermFundAndDeferralBand()
        ' A single premium of 100000 for a life of 65 with income deferred five years (60 months,
        ' the 12J band) in the first short-term fund.
        Dim input As New GIR_Input
        ' Born in March, the life is 65 at the April start; retirement is set five years later, a
        ' deferral of 60 months.
        input.PolicyOwner = NewClient("Karl", "Winter", New Date(1960, 3, 15))
        input.LifeAssured = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        input.QuoteRetirementDate = New Date(2030, 4, 1)
        input.FundId = 0
        Dim calculator As New GIRCalculator
        calculator.RatesDBName = RatesName
        calculator.RatesDBPath = RatesFolder
        calculator.RatesDBPassword = RatesPassword
        calculator.NumberAge = "15-03-1960"
        calculator.DateStart = "01-04-2025"
        ' The engine's deferral is the retirement date as a dd-MM-yyyy string, matching
        ' QuoteRetirementDate on the input.
        calculator.DeferralPeriod = "01-04-2030"
        calculator.sexind = MivoTec.GIRCalcEngine.Enumerators.eSex.eMale
        calculator.FundSelected = 0
        calculator.GrowthSelection = 0
        calculator.SPremRegInc_Freq = MivoTec.GIRCalcEngine.Enumerators.eFreq.Monthly
        calculator.InitialCommissionPercentage = CommissionOptions.ZERO_COMMISSION
        calculator.IsGuaranteed = True
        calculator.Pknown = MivoTec.GIRCalcEngine.Enumerators.ePKnown.pKnown
        ' The string "100000" is expected to print with decimals as "100.000,00 €".
        calculator.SPrem = "100000"
        Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder, .OutputFileName = "gir.pdf",
            .IsMergingProdFundPdfs = True, .FundDocsPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FundPdfs")}
        calculator.RunCalcCode()

        Dim file = New PrintJob().PrintQuoteGIR(New GIR_Quote With {.Input = input}, NewBroker(), options, calculator).PrintFileName

        ' As with FKP, the merged file name is the output name with "Final" before the extension.
        Assert.Equal(Path.Combine(Folder, "girFinal.pdf"), file)
        ' Two extra pages are expected: one product sheet and one fund sheet for the selected
        ' fund.
        Assert.Equal(PageCount(Path.Combine(Folder, "gir.pdf")) + 2, PageCount(file))
        Dim text = PdfText(file)
        Assert.Contains("SinglePrem: 100.000,00 €", text)
        Assert.Contains("COBE: VAK6", text)
        Assert.Contains("AufscubdauerYears: 5", text)
        Assert.Contains("Produktinformation GIR - EB 12J", text)
        ' Fund 0 is expected to bring in the ESTER short-term sheet, and the next assertion checks
        ' that the other short-term fund's sheet is left out.
        Assert.Contains("Fondsinformation SHORT_TERM_ESTER_AUFSCHUB - EB 12J", text)
        Assert.DoesNotContain("SHORT_TERM_EURO_AUFSCHUB", text)
    End Sub

End Class

Public Class SkvPrintTests
    Inherits PrintTest

    <Fact>
    Public Sub QuoteIsPrintedWithItsPremiumCoverAndFundTable()
        ' Life cover of 100000 for 20 years on one non-smoking life born 15-03-1985, paid monthly.
        Dim input As New SKV_Input
        input.PolicyOwner = NewClient("Anna", "Berger", New Date(1985, 3, 15))
        input.LifeAssured1 = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        Dim calculator As New SKVCalculator
        calculator.RatesDBName = RatesName
        calculator.RatesDBPath = RatesFolder
        calculator.RatesDBPassword = RatesPassword
        calculator.lifeind = 0
        calculator.commdate = New Date(2025, 4, 1)
        calculator.Calculationbasis = 0
        calculator.dob1 = New Date(1985, 3, 15)
        calculator.smk1 = 1
        calculator.Option1 = 1
        calculator.dob2 = New Date(1000, 1, 1)
        calculator.PolTerm = 20
        calculator.Freq = 0
        calculator.PartSurrs = "0"
        calculator.salf1 = 100000
        calculator.Calculate()
        Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder}

        Dim text = PdfText(New PrintJob().PrintQuoteSKV(New SKV_Quote With {.Input = input}, NewBroker(), options, calculator).PrintFileName)

        Assert.Contains("Schwere Krankheiten Vorsorge", text)
        Assert.Contains("InsuredName: Anna Berger", text)
        Assert.Contains("AnnualPremium: " & calculator.AnnualPremium.ToEuroStringFormat(), text)
        Assert.Contains("PaymentFreq1: Monatsbeitrag", text)
        Assert.Contains("PaymentFreq2: monatliche", text)
        Assert.Contains("COBE: TKLF/SLCM", text)
        Assert.Contains("PremiumEndDate: 01.05.2045", text)
    End Sub

End Class

''' <summary>
''' A single premium of 20000 for a life of 40 to age 67, in the engines' first growth group, printed
''' with an empty output (the quote handler's copy of the figures the reports also read).
''' </summary>
Public Class GnrGnbPrintTests
    Inherits PrintTest

    ''' <summary>
    ''' Member access on an Object parameter is late-bound and resolved at run time, so this one
    ''' helper sets the rates properties on both the GNR and GNB engines.
    ''' </summary>
    Private Shared Sub SetRates(calculator As Object)
        calculator.RatesDBName = RatesName
        calculator.RatesDBPath = RatesFolder
        calculator.RatesDBPassword = RatesPassword
    End Sub

    <Fact>
    Public Sub GnrSinglePremiumLongReportCarriesItsProductInformationSheet()
        Dim input As New QuariNia.Products.GNR.GNR_Input With {.PremiumType = QuariNia.Products.GNR.PremiumType.Single_Prem, .RetirementAgeOrTerm = 67}
        input.PolicyOwner = NewClient("Tom", "Lang", New Date(1985, 3, 15))
        input.LifeAssured = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        Dim calculator As New GNRCalculator
        SetRates(calculator)
        calculator.NSmok = -1
        calculator.NumberAge = "15-03-1985"
        calculator.sexind = 0
        calculator.DateStart = "01-04-2025"
        calculator.AgeOrTerm = 0
        calculator.AgeAtRetirement = 67
        ' The term and maturity date are read back from the input, which derives them from
        ' RetirementAgeOrTerm and the start date; the birth year plus 67 and that year less the
        ' start year give the printed 27 years.
        calculator.PolicyTerm = input.PolicyTerm
        calculator.MaturityDate = input.MaturityDate
        calculator.Freq = 12
        calculator.Fundgrowth = 0.05
        calculator.Pknown = 0
        calculator.SPrem = 20000
        calculator.PartSurrs = CommissionOptions.VP
        calculator.APM_Percentage = 100
        calculator.RunCalcCode()
        Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder, .PrintoutType = PrintoutType.Full}

        ' Output is a new, empty object; the report also reads figures from it, and the engine
        ' results reach the print through the calculator argument.
        Dim text = PdfText(New PrintJob().PrintQuoteGNR(New QuariNia.Products.GNR.GNR_Quote With {.Input = input, .Output = New QuariNia.Products.GNR.GNR_Output}, NewBroker(), options, calculator).PrintFileName)

        Assert.Contains("GENERATION basic plus - Angebot (Einmalbeitrag)", text)
        Assert.Contains("Beitragszahlungsdauer: 01.04.2052 (27 Jahre)", text)
        ' The assertions that follow search only the text after the "PIB_SP" line, so they prove
        ' the sheet itself holds these values. If the marker is missing, IndexOf returns -1 and
        ' Substring throws, which fails the test.
        Dim sheet = text.Substring(text.IndexOf("PIB_SP" & vbLf))
        Assert.Contains("InsuredName: Tom Lang", sheet)
        Assert.Contains("SinglePrem: 20.000 €", sheet)
        Assert.Contains("COBE: " & calculator.GetCobe(), sheet)
    End Sub

    <Fact>
    Public Sub GnbSinglePremiumShortReportCarriesItsSurrenderValues()
        Dim input As New QuariNia.Products.GNB.GNB_Input(Calculator_Types.GNB_DV) With {.PremiumType = QuariNia.Products.GNB.PremiumType.Single_Prem, .RetirementAgeOrTerm = 67}
        input.PolicyOwner = NewClient("Eva", "Roth", New Date(1985, 3, 15))
        input.LifeAssured = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        Dim calculator As New GNBCalculator
        SetRates(calculator)
        calculator.ProductType = MivoTec.GenCalcEngine.Enumerators.GNBTypes.GNB_DV
        calculator.NumberAge = "15-03-1985"
        calculator.sexind = 0
        calculator.DateStart = "01-04-2025"
        calculator.AgeOrTerm = 0
        calculator.AgeAtRetirement = 67
        calculator.PolicyTerm = input.PolicyTerm
        calculator.MaturityDate = input.MaturityDate
        calculator.Freq = 12
        ' Dynamic is given as the string "0" on the GNB engine.
        calculator.Dynamic = "0"
        calculator.Fundgrowth = 0.05
        calculator.Pknown = 0
        calculator.SPrem = 20000
        calculator.PartSurrs = CommissionOptions.VP
        calculator.RunCalcCode()
        Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder, .PrintoutType = PrintoutType.ShortReport}

        Dim text = PdfText(New PrintJob().PrintQuoteGNB(New QuariNia.Products.GNB.GNB_Quote With {.Input = input, .Output = New QuariNia.Products.GNB.GNB_Output}, NewBroker(), options, calculator).PrintFileName)

        Assert.Contains("GENERATION business - Kurzangebot (Einmalbeitrag)", text)
        Assert.Contains("InsuredName: Eva Roth", text)
        ' The GNB short report prints the single premium with decimals, unlike the GNR sheet's
        ' "20.000 €".
        Assert.Contains("SinglePrem: 20.000,00 €", text)
        Assert.Contains("COBE: " & calculator.GetCOBE(), text)
        Assert.Contains("PolicyTerm: 27", text)
        ' A "SurrenderValues" line of its own marks the surrender value table in the short report.
        Assert.Contains("SurrenderValues" & vbLf, text)
    End Sub

End Class

Public Class GnpPrintTests
    Inherits PrintTest

    ''' <summary>
    ''' 200 a month for a life of 40 to age 65, rising 3% a year, half in the FENTATIA fund and half
    ''' in APM, with a BU benefit of 1000 a month, calculated as the quote handler sets it up and
    ''' printed as an illustration.
    ''' </summary>
    <Fact>
    Public Sub RegularPremiumIllustrationCarriesTheEngineFiguresAndTheBUProductInformation()
        ' The indexation rate is a percent string on the input; PercentToInt16 converts it for the
        ' engine below.
        Dim input As New QuariNia.Products.GNP.GNP_Input With {.PremiumType = QuariNia.Products.GNP.PremiumType.Regular_Prem,
            .RetirementAgeOrTerm = 65, .FENTATIAFundPercentage = 50, .APMFundPercentage = 50, .IndexationRate = "3%"}
        input.PolicyOwner = NewClient("Lena", "Vogt", New Date(1985, 3, 15))
        input.LifeAssured = input.PolicyOwner
        input.PolicyStartDate = New Date(2025, 4, 1)
        input.BUBenefit.HasBenefit = True
        input.BUBenefit.SumAssured = 1000
        input.BUBenefit.StartAge = 40
        input.BUBenefit.ClaimEndAge = 65
        input.BUBenefit.DeferredPeriod = DeferredPeriod.ThreeMonths
        Dim calculator As New GNPCalculator
        calculator.RatesDBName = RatesName
        calculator.RatesDBPath = RatesFolder
        calculator.RatesDBPassword = RatesPassword
        calculator.SmokerStatus = MivoTec.GNPCalcEngine.Enumerators.SmokerStatusType.NonSmoker
        ' With a custom format, "-" is written literally, so the engine receives the birth date as
        ' day-month-year with dashes, as the other engines do.
        calculator.NumberAge = input.LifeAssured.DateOfBirth.Value.ToString("dd-MM-yyyy")
        calculator.Gender = 0
        calculator.PolicyStartDate = input.PolicyStartDate.Value.ToString("dd-MM-yyyy")
        calculator.AgeOrTerm = 0
        calculator.AgeAtRetirement = input.AgeAtRetirement
        calculator.PolicyTerm = input.PolicyTerm
        calculator.MaturityDate = input.MaturityDate
        calculator.Frequency = 12
        calculator.IndexationRate = input.IndexationRate.PercentToInt16
        calculator.Fundgrowth = 6
        calculator.GrowthSelection = 0
        calculator.FENTATIA_Percentage = input.FENTATIAFundPercentage
        calculator.APM_Percentage = input.APMFundPercentage
        calculator.RPrem = 200
        calculator.PartSurrs = CommissionOptions.VP
        calculator.OccupationClass = 1
        calculator.HasBUBenefit = True
        calculator.BUBenefit_SumAssured = input.BUBenefit.SumAssured
        calculator.BUBenefit_StartAge = input.BUBenefit.StartAge
        ' The BU end age is fixed at 65, while start age, claim end age, sum assured and deferral
        ' come from the input's BU benefit.
        calculator.BUBenefit_EndAge = 65
        calculator.BUBenefit_ClaimEndAge = input.BUBenefit.ClaimEndAge
        calculator.BUBenefit_DeferredPeriod = input.BUBenefit.DeferredPeriod
        calculator.RunCalcCode()
        Dim quote As New QuariNia.Products.GNP.GNP_Quote With {.Input = input, .Output = New QuariNia.Products.GNP.GNP_Output}
        ' Only the BU sum assured is copied from the engine into the otherwise empty output; the
        ' BU sheet prints it as BU_SA.
        quote.Output.BUBenefit.SumAssured = calculator.BUBenefit_SumAssured
        Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder, .PrintoutType = PrintoutType.Illustration}

        Dim text = PdfText(New PrintJob().PrintQuoteGNP(quote, NewBroker(), options, calculator).PrintFileName)

        Assert.Contains("GENERATION private plus - Angebot (laufende Beiträge)", text)
        ' After the eleventh year 0.01 + 0.01 of full commission is kept back from each premium.
        Assert.Contains("PostYear11_AllocationRate: 98,00 %", text)
        Assert.Contains("Indexation: 3%", text)
        ' Premiums are paid until age 65, which is 25 years after the start, so the end is the
        ' start year plus 25.
        Assert.Contains("Beitragszahlungsdauer: 01.04.2050 (25 Jahre)", text)
        Assert.Contains("FundValues" & vbLf, text)
        ' Only the BU product information sheet is filled, with the engine's figures.
        Dim sheet = text.Substring(text.IndexOf("IPID_GNPBU" & vbLf))
        ' Cutting at the "IPID_GNPWOP" line confines the checks that follow to the BU section.
        sheet = sheet.Substring(0, sheet.IndexOf("IPID_GNPWOP" & vbLf))
        Assert.Contains("InsuredName: Lena Vogt", sheet)
        ' 200 a month times 12 gives the annual premium of 2.400,00 €.
        Assert.Contains("AnnualPremium: 2.400,00 €", sheet)
        Assert.Contains("MonthlyAdminFee: 3,50 €", sheet)
        Assert.Contains("BU_SA: 1.000,00 €", sheet)
        ' The trailing line feed makes this an exact match of the engine's COBE, not a prefix of a
        ' longer code.
        Assert.Contains("COBE: " & calculator.GetCOBE() & vbLf, sheet)
        ' The COBE appears exactly twice in the whole print, one of them in the BU section checked
        ' above.
        Assert.Equal(2, Occurrences(text, "COBE: " & calculator.GetCOBE()))
    End Sub

End Class
