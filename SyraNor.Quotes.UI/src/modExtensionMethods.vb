Imports System.Runtime.CompilerServices
Imports System.Globalization
Imports SyraNor.Quotes.QuariNia
Imports System.Windows.Forms
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports System.Resources
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.Common
''' <summary>
''' UI date strings are always "dd-MM-yyyy"; amount helpers parse under the current thread culture.
''' </summary>
Module modExtensionMethods
    ''' <summary>
    ''' Returns a specified number of characters from a string starting at the first character
    ''' </summary>
    ''' <param name="sourceString">The string to be trimmed</param>
    ''' <param name="length">The specified length</param>
    ''' <returns>The trimmed string</returns>
    <Extension()> Public Function Left(ByVal sourceString As String, ByVal length As Integer) As String
        Dim returnValue As String = String.Empty

        ' A length at or above the string length returns the whole string, e.g. "ABCDEF".Left(3)
        ' gives "ABC" and Left(10) gives "ABCDEF". A negative length throws
        ' ArgumentOutOfRangeException.
        If sourceString.Length > length Then
            returnValue = sourceString.Substring(0, length)
        Else
            returnValue = sourceString
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Returns a specified number of characters from the end of a string
    ''' </summary>
    ''' <param name="sourceString">The string to be trimmed</param>
    ''' <param name="length">The specified length</param>
    ''' <returns>The trimmed string</returns>
    <Extension()> Public Function Right(ByVal sourceString As String, ByVal length As Integer) As String
        Dim returnValue As String = String.Empty

        ' "ABCDEF".Right(2) gives "EF"; a length at or above the string length returns it
        ' unchanged.
        If sourceString.Length > length Then
            returnValue = sourceString.Substring(sourceString.Length - length, length)
        Else
            returnValue = sourceString
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Returns the number of days in the month given by the date value
    ''' </summary>
    ''' <param name="SourceDate">Date value from which the year and month are taken</param>
    ''' <returns>An integer number from 28 to 31</returns>
    <Extension()> Public Function DaysInMonth(ByVal SourceDate As Date) As Int32
        Return Date.DaysInMonth(SourceDate.Year, SourceDate.Month)
    End Function

    ''' <summary>
    ''' Returns a date value from the given string value
    ''' </summary>
    ''' <param name="source">The string to be converted</param>
    ''' <returns>The converted date value</returns>
    <Extension()> Public Function UIStringToDate(ByVal source As String) As Date
        Dim returnDate As Date

        ' Day and month need two digits, e.g. "05-03-2021" is 5 March 2021; "5-3-2021" or an empty
        ' string throws FormatException.
        returnDate = Date.ParseExact(source, "dd-MM-yyyy", CultureInfo.InvariantCulture)

        Return returnDate
    End Function

    ''' <summary>
    ''' Returns a nullable date value from the given string value
    ''' </summary>
    ''' <param name="source">The string to be converted</param>
    ''' <returns>The converted date value</returns>
    <Extension()> Public Function UIStringToNDate(ByVal source As String) As Date?
        Dim returnDate As Date? = Nothing


        Dim tempDate As Date = Date.MinValue
        ' Empty, Nothing or mis-formatted text gives Nothing instead of throwing.
        If Date.TryParseExact(source, "dd-MM-yyyy", CultureInfo.InvariantCulture, DateTimeStyles.AssumeLocal, tempDate) Then _
            returnDate = tempDate

        Return returnDate
    End Function

    ''' <summary>
    ''' Returns a string value from the given nullable date value
    ''' </summary>
    ''' <param name="source">The nullable date which is to be converted</param>
    ''' <returns>The converted string</returns>
    <Extension()> Public Function NDateToUIString(ByVal source As Date?) As String
        Dim returnString As String = String.Empty

        If source.HasValue Then
            ' Same layout that UIStringToDate and UIStringToNDate read, so the text converts back.
            returnString = source.Value.ToString("dd-MM-yyyy")
        End If

        Return returnString
    End Function

    ''' <summary>
    ''' Returns an empty string for zero value in the given nullable integer
    ''' </summary>
    ''' <param name="source">The nullable integer which is to be converted</param>
    ''' <returns>The converted string</returns>
    <Extension()> Public Function BlankForZero(ByVal source As Integer?) As String
        Dim returnString As String = String.Empty

        ' Both Nothing and zero give an empty string.
        If source.HasValue Then
            If source.Value <> 0 Then
                returnString = source.Value.ToString
            End If
        End If

        Return returnString
    End Function

    ''' <summary>
    ''' Returns an empty string for a zero value in the given integer
    ''' </summary>
    ''' <param name="source">The integer which is to be converted</param>
    ''' <returns>The converted string</returns>
    <Extension()> Public Function BlankForZero(ByVal source As Integer) As String
        Dim returnString As String = source.ToString

        If source = 0 Then returnString = String.Empty

        Return returnString
    End Function

    ''' <summary>
    ''' Returns an empty string for zero value in the given double
    ''' </summary>
    ''' <param name="source">The double which is to be converted</param>
    ''' <returns>The converted string</returns>
    <Extension()> Public Function BlankForZero(ByVal source As Double) As String
        ' The conversion runs before the zero test, so NaN or a value outside the Decimal range
        ' throws OverflowException.
        Dim returnString As String = CDec(source).ToString

        If source = 0.0# Then returnString = String.Empty

        Return returnString
    End Function

    ''' <summary>
    ''' Returns an empty string for a zero value in the given decimal
    ''' </summary>
    ''' <param name="source">The decimal which is to be converted</param>
    ''' <returns>The converted string</returns>
    <Extension()> Public Function BlankForZero(ByVal source As Decimal) As String
        Dim returnString As String = CDec(source).ToString

        ' 0.00 counts as zero as well and gives an empty string.
        If CDbl(source) = 0.0# Then returnString = String.Empty

        Return returnString
    End Function

    <Extension()> Public Function DecimalCeiling(ByVal DoubleValue As Double, ByVal PlaceOfDecimals As Int32) As Double
        ' Rounds up at the given decimal place, e.g. 2.341 with 2 places gives Ceiling(234.1) /
        ' 100 = 2.35. Negative values move toward zero: -2.349 gives -2.34.
        Return Math.Ceiling(DoubleValue * (10 ^ PlaceOfDecimals)) / (10 ^ PlaceOfDecimals)
    End Function

    <Extension()> Public Sub DisplayMoneyMode(ByVal textBox As TextBox, ByVal AsType As DisplayType, ByVal WithEuroSymbol As Boolean)
        Dim returnString As String = String.Empty

        ' Empty text is left untouched; non-numeric text is cleared because returnString stays
        ' empty.
        If String.IsNullOrEmpty(textBox.Text) Then Exit Sub

        ' IsNumeric and Parse use the current culture, which Main sets to de-DE, so "1.234,5"
        ' reads as 1234.5.
        If IsNumeric(textBox.Text) Then
            If AsType = DisplayType.AsDouble Then
                If WithEuroSymbol Then
                    returnString = textBox.Text.ToDouble.ToEuroStringFormat
                Else
                    returnString = Double.Parse(textBox.Text, NumberStyles.Currency).ToString
                End If
            Else
                If WithEuroSymbol Then
                    returnString = textBox.Text.ToInt32.ToEuroStringFormat
                Else
                    ' CInt rounds half to even: "2,5" gives 2 and "3,5" gives 4. Values beyond the
                    ' Int32 range throw OverflowException.
                    returnString = CInt(Double.Parse(textBox.Text, NumberStyles.Currency)).ToString
                End If
            End If
        End If

        textBox.Text = returnString
    End Sub

    <Extension()> Public Function EuroStringToDecimal(ByVal textAmount As String) As Decimal
        Dim returnValue As Decimal = 0.0

        ' Currency style accepts the culture's currency symbol, thousands separators and
        ' parentheses for negatives. Empty or Nothing gives 0; other unparsable text throws
        ' FormatException.
        If Not String.IsNullOrEmpty(textAmount) Then returnValue = Decimal.Parse(textAmount, NumberStyles.Currency)

        Return returnValue
    End Function

    <Extension()> Public Function EuroStringToDouble(ByVal textAmount As String) As Double
        Dim returnValue As Double = 0.0

        If Not String.IsNullOrEmpty(textAmount) Then returnValue = Double.Parse(textAmount, NumberStyles.Currency)

        Return returnValue
    End Function

    <Extension()> Public Function EuroStringToInt(ByVal textAmount As String) As Integer
        Dim returnString As String = String.Empty

        Dim returnValue As Integer = 0

        ' Rounds half to even like the display code, e.g. "2,5" gives 2.
        If Not String.IsNullOrEmpty(textAmount) Then returnValue = CInt(Double.Parse(textAmount, NumberStyles.Currency))

        Return returnValue
    End Function

    Private Sub DisplayEuroToDouble(ByVal textBox As TextBox)
        Dim readValue As Double = EuroStringToDouble(textBox.Text)

        ' A zero amount is shown as a blank field.
        If readValue = 0.0 Then
            textBox.Text = String.Empty
        Else
            textBox.Text = readValue.ToString
        End If
    End Sub

    Private Sub DisplayEuroToInteger(ByVal textBox As TextBox)
        Dim readValue As Integer = EuroStringToInt(textBox.Text)

        If readValue = 0 Then
            textBox.Text = String.Empty
        Else
            textBox.Text = readValue.ToString
        End If
    End Sub

    Private Sub DisplayDoubleToEuro(ByVal textBox As TextBox)
        Dim returnString As String = String.Empty

        ' Text that is not numeric clears the field.
        If Not String.IsNullOrEmpty(textBox.Text) And IsNumeric(textBox.Text) Then returnString = textBox.Text.ToDouble.ToEuroStringFormat

        textBox.Text = returnString

    End Sub

    Private Sub DisplayIntegerToEuro(ByVal textBox As TextBox)
        Dim returnString As String = String.Empty

        If Not String.IsNullOrEmpty(textBox.Text) And IsNumeric(textBox.Text) Then returnString = textBox.Text.ToInt32.ToEuroStringFormat

        textBox.Text = returnString
    End Sub

    <Extension()> Public Sub Fill(ByVal comboBox As ComboBox, ByVal resourceManager As ResourceManager)
        FillComboBox(comboBox, resourceManager)
    End Sub

    <Extension()> Public Sub Fill(ByVal comboBox As ComboBox, ByVal resourceManager As ResourceManager, ByVal OverWriteName As String)
        FillComboBox(comboBox, resourceManager, OverWriteName)
    End Sub

    <Extension()> Public Sub Fill(ByVal comboBox As ComboBox, ByVal ResourceIndex As Int32)
        LoadCombo(comboBox, ResourceIndex)
    End Sub

    ''' <summary>
    ''' Items are an optional "0", then 5 up to the endpoint capped at 95, then "100" only when the
    ''' endpoint is exactly 100. For example, endpoint 7 gives 5, 6, 7; endpoint 99 gives 5 to 95
    ''' without 100; an endpoint below 5 gives only the optional "0".
    ''' </summary>
    <Extension()> Public Sub FillFunds(ByRef comboBox As ComboBox, ByVal endpoint As Int32, ByVal isZeroAllowed As Boolean)
        comboBox.Items.Clear()

        If isZeroAllowed Then comboBox.Items.Add("0")

        If endpoint >= 5 Then
            If endpoint <= 95 Then
                For i As Integer = 5 To endpoint
                    comboBox.Items.Add(i.ToString)
                Next
            Else
                For i As Integer = 5 To 95
                    comboBox.Items.Add(i.ToString)
                Next
            End If
        End If

        If endpoint = 100 Then comboBox.Items.Add("100")

    End Sub

End Module
