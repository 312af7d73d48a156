' Provides helpers that translate product enumerations (CRK category, pre-claim and post-claim
' indexation, WOP indexation, deferred period, fund type) to and from their text or numeric forms.
' They also parse strings into numbers, format currency, and compare or measure dates and fund
' lists. The numeric parsers share one rule: null or empty text gives 0 or Nothing, and any other
' text goes to the framework Parse methods, which read it in the current culture and throw on text
' they cannot read. PercentToPreClaimIndexation and PercentToPostClaimEscalation build on
' PercentToDecimal, and the nullable DateDifference hands over to the DateTime overload. No method
' keeps state between calls.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.Benefits
Namespace ExtensionMethods
Public Module modExtensionMethods

#Region "Common to all product"
    ''' <summary>
    ''' Function to convert CRKCategory to String
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Function ToCategoryString(ByVal crkcat As CRKCategory) As String
        ' Values outside CRK_1 to CRK_5 fall through the Select and give an empty string.
        Dim _crkcat As String = String.Empty
        Select Case crkcat
            Case CRKCategory.CRK_1
                _crkcat = "1"
            Case CRKCategory.CRK_2
                _crkcat = "2"
            Case CRKCategory.CRK_3
                _crkcat = "3"
            Case CRKCategory.CRK_4
                _crkcat = "4"
            Case CRKCategory.CRK_5
                _crkcat = "5"
        End Select
        Return _crkcat
    End Function
#End Region

#Region "CGOP + Gold Standard"
    ''' <summary>
    '''  Function to convert Indexation to double value
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function GetPercentageValue(ByVal indexation As PreClaimIndexation) As Double
        ' Returns the yearly percentage as a plain number, so FivePercent gives 5, not 0.05. Any
        ' value not listed gives 0, the same as None.
        Select Case indexation
            Case PreClaimIndexation.None
                Return 0
            Case PreClaimIndexation.FivePercent
                Return 5
            Case PreClaimIndexation.OneandHalfPercent
                Return 1.5
            Case PreClaimIndexation.OnePercent
                Return 1
            Case PreClaimIndexation.ThreeandHalfPercent
                Return 3.5
            Case PreClaimIndexation.TwoandHalfPercent
                Return 2.5
            Case Else
                Return 0
        End Select
    End Function


#End Region

#Region "CGOP + Gold Standard - WOP"
    ''' <summary>
    '''  Concerts Indexation values between string and enumeration(WOPIndexation)
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function GetPercentageValue(ByVal indexation As WOPIndexation) As String
        ' Returns text rather than a number because BBGPercent has no numeric value and gives
        ' "BBG". A value not listed gives an empty string, and no percent sign is added, unlike
        ' WOPIndexationToString.
        Dim stringValue As String = String.Empty
        Select Case indexation
            Case WOPIndexation.None
                stringValue = "0"
            Case WOPIndexation.FivePercent
                stringValue = "5"
            Case WOPIndexation.SevenPercent
                stringValue = "7"
            Case WOPIndexation.OnePercent
                stringValue = "1"
            Case WOPIndexation.ThreePercent
                stringValue = "3"
            Case WOPIndexation.TenPercent
                stringValue = "10"
            Case WOPIndexation.BBGPercent
                stringValue = "BBG"
        End Select
        Return stringValue

    End Function


    'Gold Standard

    <Runtime.CompilerServices.Extension()>
    Public Function GetPercentageValue(ByVal indexation As PostClaimEscalation) As Double
        ' Only None, OnePercent and ThreePercent are mapped; anything else counts as 0.
        Select Case indexation
            Case PostClaimEscalation.None
                Return 0
            Case PostClaimEscalation.OnePercent
                Return 1
            Case PostClaimEscalation.ThreePercent
                Return 3
            Case Else
                Return 0
        End Select
    End Function

#End Region

#Region "Common"
    ''' <summary>
    ''' Convert a string to integer
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToInt32(ByVal source As String) As Integer
        ' Null or empty text gives 0. Other text goes to Integer.Parse, which throws
        ' FormatException for input such as "5%" and OverflowException beyond the Int32 range.
        Dim _returnValue As Integer = 0
        If Not String.IsNullOrEmpty(source) Then
            _returnValue = Integer.Parse(source)
        End If
        Return _returnValue
    End Function

    ''' <summary>
    ''' Convert a string to integer
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToNullableInt32(ByVal source As String) As Int32?
        ' Unlike ToInt32, empty input gives Nothing, so callers can tell a missing value from an
        ' entered 0.
        Dim _returnValue As Int32?
        _returnValue = Nothing
        If Not String.IsNullOrEmpty(source) Then
            _returnValue = Integer.Parse(source)
        End If
        Return _returnValue
    End Function
    ''' <summary>
    ''' Convert a string to double
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToDouble(ByVal source As String) As Double
        ' Double.Parse reads the text with the current culture, so under a culture whose decimal
        ' separator is a comma, "1,5" gives 1.5.
        Dim _returnValue As Double = 0
        If Not String.IsNullOrEmpty(source) Then
            _returnValue = Double.Parse(source)
        End If
        Return _returnValue
    End Function

    ''' <summary>
    '''  Convert a string to Decimal
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToDecimal(ByVal source As String) As Decimal
        Dim _returnValue As Decimal = 0
        If Not String.IsNullOrEmpty(source) Then
            _returnValue = Decimal.Parse(source)
        End If
        Return _returnValue
    End Function

    ''' <summary>
    ''' Convert a string to 16 bit integer (Smallint)
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToInt16(ByVal source As String) As Int16
        Dim _returnValue As Int16 = 0
        If Not String.IsNullOrEmpty(source) Then
            ' Numbers outside -32768 to 32767 throw OverflowException.
            _returnValue = Int16.Parse(source)
        End If
        Return _returnValue
    End Function

    ''' <summary>
    ''' Convert decimal number to Euro format
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToEuroStringFormat(ByVal number As Decimal) As String
        Dim _returnValue As String = String.Empty
        ' Negative amounts give an empty string instead of a formatted value. FormatCurrency takes
        ' the currency symbol and separators from the current culture and shows two decimals.
        If number >= 0 Then
            _returnValue = FormatCurrency(number, 2)
        End If
        Return _returnValue
    End Function

    ''' <summary>
    ''' Convert double number to Euro format
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToEuroStringFormat(ByVal number As Double) As String
        Dim _returnValue As String = String.Empty
        If number >= 0 Then
            _returnValue = FormatCurrency(number, 2)
        End If
        Return _returnValue
    End Function

    ''' <summary>
    ''' Convert int number to Euro format
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToEuroStringFormat(ByVal number As Integer) As String
        Dim _returnValue As String = String.Empty
        ' Unlike the Decimal and Double overloads, negative numbers are formatted too, and no
        ' decimals are shown.
        _returnValue = FormatCurrency(number, 0)
        Return _returnValue
    End Function
    ''' <summary>
    ''' Convert deferred period enum in to number of months format 
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToValueString(ByVal DeferredPeriod As DeferredPeriod) As String
        Dim stringValue As String = String.Empty

        ' Gives the period as a count of months in text; a value not listed gives an empty string.
        Select Case DeferredPeriod
            Case DeferredPeriod.None
                stringValue = "0"
            Case DeferredPeriod.SixMonths
                stringValue = "6"
            Case DeferredPeriod.ThreeMonths
                stringValue = "3"
        End Select
        Return stringValue
    End Function


#End Region

#Region "CGOP + Gold Standard - WOP"
    ''' <summary>
    ''' Convert String to WOPIndexation
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function PercentToWOPIndexation(ByVal source As String) As WOPIndexation
        Dim _returnValue As WOPIndexation = WOPIndexation.None
        If Not String.IsNullOrEmpty(source) Then
            ' Matching is exact and case-sensitive. Both "0%" and "Keine" map to None, while
            ' "keine", "5 %" or any unknown text falls through and also leaves None.
            Select Case source
                Case "0%", "Keine"
                    _returnValue = WOPIndexation.None
                Case "1%"
                    _returnValue = WOPIndexation.OnePercent
                Case "BBG"
                    _returnValue = WOPIndexation.BBGPercent
                Case "3%"
                    _returnValue = WOPIndexation.ThreePercent
                Case "5%"
                    _returnValue = WOPIndexation.FivePercent
                Case "7%"
                    _returnValue = WOPIndexation.SevenPercent
                Case "10%"
                    _returnValue = WOPIndexation.TenPercent
            End Select
        End If
        Return _returnValue
    End Function

    ''' <summary>
    ''' Converts Indexation enumeration to string
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function WOPIndexationToString(ByVal source As WOPIndexation) As String
        Dim _returnValue As String = String.Empty
        ' Produces exactly the strings PercentToWOPIndexation accepts, so each listed value
        ' survives a round trip; None becomes "Keine", not "0%".
        Select Case source
            Case WOPIndexation.None
                _returnValue = "Keine"
            Case WOPIndexation.OnePercent
                _returnValue = "1%"
            Case WOPIndexation.BBGPercent
                _returnValue = "BBG"
            Case WOPIndexation.ThreePercent
                _returnValue = "3%"
            Case WOPIndexation.FivePercent
                _returnValue = "5%"
            Case WOPIndexation.SevenPercent
                _returnValue = "7%"
            Case WOPIndexation.TenPercent
                _returnValue = "10%"
        End Select

        Return _returnValue
    End Function
#End Region

#Region "Fund"
    ''' <summary>
    ''' Compares two fund lists.
    ''' </summary>
    ''' <param name="sourcefunds">Funds in the existing contract or quote</param>
    ''' <param name="otherfunds">Funds in the cloned contract or quote</param>
    ''' <returns>True is if comparison is equal False if not</returns>
    ''' <remarks>Has to be enhanced for more general use if required</remarks>
    <Runtime.CompilerServices.Extension()>
    Public Function AreEqual(ByVal sourcefunds As List(Of Fund), ByVal otherfunds As List(Of Fund)) As Boolean
        ' Compares the lists position by position on type and percentage only; name is ignored and
        ' order matters. For example, [A 60, B 40] against [B 40, A 60] gives False. Lists of
        ' different length are unequal, two empty lists are equal, and a Nothing list throws.
        Dim funds As Boolean = True
        If sourcefunds.Count = otherfunds.Count Then
            If sourcefunds.Count > 0 Then
                For i As Integer = 0 To sourcefunds.Count - 1
                    If (Not (sourcefunds(i).type = otherfunds(i).type) Or Not (sourcefunds(i).percentage = otherfunds(i).percentage)) Then
                        funds = False
                        Exit For
                    End If

                Next
            End If
        Else
            funds = False
        End If
        Return funds
    End Function

#End Region

#Region "CGOP + Gold Standard +GRG+ AIP"

    ''' <summary>
    ''' Convert String to PreClaimIndexation
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function PercentToPreClaimIndexation(ByVal source As String) As PreClaimIndexation
        Dim _returnValue As PreClaimIndexation = PreClaimIndexation.None
        If Not String.IsNullOrEmpty(source) Then
            ' The word "keine" is caught before parsing because PercentToDecimal would throw on
            ' it; this check ignores case.
            If source.Equals("keine", StringComparison.CurrentCultureIgnoreCase) Then
                Return PreClaimIndexation.None
            End If
            ' Only exact matches of 0, 1, 1.5, 2.5, 3.5 and 5 pick a level; any other number, such
            ' as 2 from "2%", leaves None. Under a culture whose decimal separator is a comma,
            ' "2,5%" gives 2.5 and so TwoandHalfPercent.
            Dim temp As Decimal = PercentToDecimal(source)
            If temp = 0 Then
                _returnValue = PreClaimIndexation.None
            ElseIf temp = 1 Then
                _returnValue = PreClaimIndexation.OnePercent
            ElseIf temp = 1.5D Then
                _returnValue = PreClaimIndexation.OneandHalfPercent
            ElseIf temp = 2.5D Then
                _returnValue = PreClaimIndexation.TwoandHalfPercent
            ElseIf temp = 3.5D Then
                _returnValue = PreClaimIndexation.ThreeandHalfPercent
            ElseIf temp = 5 Then
                _returnValue = PreClaimIndexation.FivePercent
            End If
        End If
        Return _returnValue
    End Function

#End Region

#Region "GoldStandard"
    ''' <summary>
    ''' Gold Standard
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function PercentToPostClaimEscalation(ByVal source As String) As PostClaimEscalation
        Dim _returnValue As PostClaimEscalation = PostClaimEscalation.None
        If Not String.IsNullOrEmpty(source) Then
            If source.Equals("keine", StringComparison.CurrentCultureIgnoreCase) Then
                Return PostClaimEscalation.None
            End If
            ' Only 0, 1 and 3 are recognised; any other parsed number leaves None.
            Dim temp As Decimal = PercentToDecimal(source)

            If temp = 0 Then
                _returnValue = PostClaimEscalation.None
            ElseIf temp = 1 Then
                _returnValue = PostClaimEscalation.OnePercent
            ElseIf temp = 3 Then
                _returnValue = PostClaimEscalation.ThreePercent
            End If
        End If
        Return _returnValue
    End Function
    ''' <summary>
    ''' Convert a string in percentage to integer without the percent sign
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function PercentToInt16(ByVal source As String) As Int16
        Dim _returnValue As Int16 = 0
        If Not String.IsNullOrEmpty(source) Then
            ' Only the percent sign is removed: "5%" gives 5, while "1.5%" or text with other
            ' symbols throws from Int16.Parse.
            source = source.Replace("%", String.Empty)
            _returnValue = Int16.Parse(source)
        End If
        Return _returnValue
    End Function

    ''' <summary>
    '''  Convert a string in percentage to decimal without the percent sign
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function PercentToDecimal(ByVal source As String) As Decimal
        Dim _returnValue As Decimal = 0
        If Not String.IsNullOrEmpty(source) Then
            ' Every percent sign is removed before parsing, so "3%" and "3" give the same result.
            source = source.Replace("%", String.Empty)
            _returnValue = Decimal.Parse(source)
        End If
        Return _returnValue
    End Function

    ''' <summary>
    '''  Set enumerated type value
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Sub SetValue(Of T)(ByRef enumVariable As T, ByVal value As Integer)

        ' The variable is passed ByRef, so the caller's own variable receives the new value; for a
        ' type that is not an enumeration nothing changes. Enum.Parse accepts the number as text
        ' even when no member has that value, so SetValue(x, 99) stores 99 without error.
        If enumVariable.GetType().IsEnum Then
            enumVariable = DirectCast(System.Enum.Parse(GetType(T), value.ToString), T)
        End If
    End Sub
#End Region

#Region "Common"

    ''' <summary>
    '''  Check if the two dates differ
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function NDateChanged(ByVal firstDate As Date?, ByVal secondDate As Date?) As Boolean
        ' Starts from "changed" and clears it only when both dates are empty or both hold the same
        ' value; one empty and one set counts as a change. The comparison includes the time of
        ' day.
        Dim _hasChanged As Boolean = True
        If (Not firstDate.HasValue AndAlso Not secondDate.HasValue) Then
            _hasChanged = False
        ElseIf firstDate.HasValue AndAlso secondDate.HasValue AndAlso firstDate.Value = secondDate.Value Then
            _hasChanged = False
        End If
        Return _hasChanged
    End Function

    ''' <summary>
    ''' DateDifference for nullable dates; both must have a value.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function DateDifference(ByVal dateA As DateTime?, ByVal dateB As DateTime?, ByVal returnIntervalType As IntervalType, Optional ByVal precisionIntervalType As PrecisionType = PrecisionType.ToTypeDifference) As Double
        ' Reading Value throws InvalidOperationException when either date is empty.
        Return DateDifference(dateA.Value, dateB.Value, returnIntervalType, precisionIntervalType)
    End Function

    ''' <summary>
    ''' Calculate the difference between two dates based on interval passed.(days,months,years)
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function DateDifference(ByVal dateA As DateTime, ByVal dateB As DateTime, ByVal returnIntervalType As IntervalType, Optional ByVal precisionIntervalType As PrecisionType = PrecisionType.ToTypeDifference) As Double

        Dim _Date1, _Date2 As DateTime
        Dim _returnValue As Double = 0
        Dim _yearInterval As Double = 0, _monthInterval As Double = 0
        Dim _valueOfDays As Double = 0
        Dim _directionFlag As Int16 = 1

        ' The span is taken from the full values, time included, and is used unchanged for the
        ' Days result.
        Dim _timeSpan As TimeSpan = dateB.Subtract(dateA)

        ' When dateB is earlier, the dates are swapped so the year and month logic below always
        ' runs on a forward interval, and the direction flag restores the sign at the end.
        ' Rebuilding each date from year, month and day drops the time of day.
        If _timeSpan.TotalDays < 0 Then 'dateA > DateB
            _Date2 = New DateTime(dateA.Year, dateA.Month, dateA.Day)
            _Date1 = New DateTime(dateB.Year, dateB.Month, dateB.Day)
            _directionFlag = -1
        Else
            _Date1 = New DateTime(dateA.Year, dateA.Month, dateA.Day)
            _Date2 = New DateTime(dateB.Year, dateB.Month, dateB.Day)
        End If
        ' With the default ToTypeDifference, these are plain calendar-field differences: 31
        ' December to 1 January of the next year gives 1 year and 1 month.
        _yearInterval = _Date2.Year - _Date1.Year
        _monthInterval = (_Date2.Month - _Date1.Month) + _yearInterval * 12
        'precision relates to the 'age-method' of calculating the time difference between Date1 and Date2
        Select Case precisionIntervalType
            Case PrecisionType.ToWholeDifference
                ' Counts only completed years and months, like an age. From the 20th of a month to
                ' the 19th of the same month ten years later gives 9 years and 119 months, not 10
                ' and 120.
                If _yearInterval > 0 Then
                    If _Date1.Month > _Date2.Month Then
                        _yearInterval -= 1
                    ElseIf _Date1.Month = _Date2.Month And _Date1.Day > _Date2.Day Then
                        _yearInterval -= 1
                    End If
                End If
                If _monthInterval > 0 Then
                    If _Date1.Day > _Date2.Day Then _monthInterval -= 1
                End If
            Case PrecisionType.AlwaysFullPeriods
                ' Rounds up: one month and one day give 2 months, and 1 year.
                If _Date1.AddYears(CInt(_yearInterval)) < _Date2 Then _yearInterval += 1
                If _Date1.AddMonths(CInt(_monthInterval)) < _Date2 Then _monthInterval += 1
        End Select
        ' Days ignore the precision setting and keep their own sign and any fraction from the time
        ' of day, which is why the direction flag is not applied to them.
        _valueOfDays = _timeSpan.TotalDays
        Select Case returnIntervalType
            Case IntervalType.Days
                _returnValue = _valueOfDays
            Case IntervalType.Months
                _returnValue = _monthInterval * _directionFlag
            Case IntervalType.Years
                _returnValue = _yearInterval * _directionFlag
        End Select

        Return _returnValue
    End Function

    ''' <summary>
    ''' Check if the reference date is between the two dates provided
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function IsBetween(ByVal referenceValue As Date, ByVal startDate As Date, ByVal endDate As Date) As Boolean
        Dim _returnValue As Boolean = True
        ' Both ends are inclusive; if startDate is after endDate, the result is always False.
        If Not ((referenceValue <= endDate) And (referenceValue >= startDate)) Then
            _returnValue = False
        End If
        Return _returnValue
    End Function

    ''' <summary>
    ''' Checks if a variable is within a range of minimum and maximum values
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function WithinRange(ByVal referenceValue As Integer, ByVal upperLimit As Integer, ByVal lowerLimit As Integer) As Boolean
        Dim _returnValue As Boolean = True
        ' The upper limit comes before the lower one in the parameter list, and both limits are
        ' inclusive, so WithinRange(5, 10, 1) is True.
        If referenceValue < lowerLimit Or referenceValue > upperLimit Then
            _returnValue = False
        End If
        Return _returnValue
    End Function

    ''' <summary>
    ''' Returns the total percentage of a fundlist
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function Percentage(ByVal Funds As List(Of Fund)) As Int32
        ' An empty list gives 0; a Nothing list throws.
        Return Funds.Sum(Function(fund As Fund) fund.percentage)
    End Function
    ''' <summary>
    ''' Not marked as an extension, so it is called as a plain module function. Enum.Parse matches
    ''' member names case-sensitively, also accepts numeric text, and throws ArgumentException for
    ''' an unknown name.
    ''' </summary>
    Public Function ToFundType(ByVal fundname As String) As FundType
        Return DirectCast(System.Enum.Parse(GetType(FundType), fundname), FundType)
    End Function

#End Region

End Module
End Namespace
