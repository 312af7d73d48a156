Imports SyraNor.Quotes.MivoTec
''' <summary>
''' Year-by-year projection output. Every indexed property is backed by a ResultSet, so no sizing is
''' needed: a write grows the series, and a read past the end returns 0 instead of throwing.
''' </summary>
Public Class Results

    ''' <summary>
    ''' Plain values, not series. Both start at 0.
    ''' </summary>
    Friend m_dPremium22 As Double = 0
    ''' <summary>
    ''' Assigned directly with no property wrapper; a second write replaces the value rather than
    ''' adding a year, unlike the ResultSet series below.
    ''' </summary>
    Friend m_dPremium12 As Double = 0
    'Growth Rates
    Friend FundArrayRate As New ResultSetGroup
    ''' <summary>
    ''' Created in the field initializer, so each Results object gets its own series, and the class
    ''' code never replaces it.
    ''' </summary>
    Private _CumulativePrems As New ResultSet
    ''' <summary>
    ''' Default property: results(i) reads or writes CumulativePrems(i).
    ''' </summary>
    Default Friend Property CumulativePrems(ByVal Index As Integer) As Double
        Get
            ' Index goes straight to the ResultSet indexer with no check here, so any rule for
            ' negative indexes is the ResultSet's.
            Return _CumulativePrems(Index)
        End Get
        Set(value As Double)
            ' This setter is what runs for results(i) = x, because this is the default property.
            _CumulativePrems(Index) = value
        End Set
    End Property
    Private _PeriodPrem As New ResultSet
    ''' <summary>
    ''' PeriodPrem keeps its own ResultSet, separate from CumulativePrems; writing one never updates
    ''' the other, so a running total has to be stored explicitly.
    ''' </summary>
    Friend Property PeriodPrem(ByVal Index As Integer) As Double
        Get
            Return _PeriodPrem(Index)
        End Get
        Set(value As Double)
            _PeriodPrem(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' The backing set is Friend, so other code can reach it directly, for example to Clear it,
    ''' without going through the property.
    ''' </summary>
    Friend _InitialPremCosts As New ResultSet
    ''' <summary>
    ''' The property and the Friend field are the same object, so a Clear done through
    ''' _InitialPremCosts shows at once in reads through this property.
    ''' </summary>
    Friend Property InitialPremCosts(ByVal Index As Integer) As Double
        Get
            Return _InitialPremCosts(Index)
        End Get
        Set(value As Double)
            _InitialPremCosts(Index) = value
        End Set
    End Property
    Private _RenewalPremCosts As New ResultSet
    ''' <summary>
    ''' Reads and writes the same way as InitialPremCosts, but its backing set is Private, so only
    ''' this property can reach it.
    ''' </summary>
    Friend Property RenewalPremCosts(ByVal Index As Integer) As Double
        Get
            Return _RenewalPremCosts(Index)
        End Get
        Set(value As Double)
            _RenewalPremCosts(Index) = value
        End Set
    End Property
    Private _BidOfferPremCosts As New ResultSet
    Friend Property BidOfferPremCosts(ByVal Index As Integer) As Double
        Get
            Return _BidOfferPremCosts(Index)
        End Get
        Set(value As Double)
            _BidOfferPremCosts(Index) = value
        End Set
    End Property
    Private _PolicyFeeCosts As New ResultSet
    ''' <summary>
    ''' Each year's value is stored exactly as given; nothing here adds it to other cost series.
    ''' </summary>
    Friend Property PolicyFeeCosts(ByVal Index As Integer) As Double
        Get
            Return _PolicyFeeCosts(Index)
        End Get
        Set(value As Double)
            _PolicyFeeCosts(Index) = value
        End Set
    End Property
    Private _TotalRiskDeductions As New ResultSet
    ''' <summary>
    ''' Holds one total per index; the class keeps no separate parts that this is built from.
    ''' </summary>
    Friend Property TotalRiskDeductions(ByVal Index As Integer) As Double
        Get
            Return _TotalRiskDeductions(Index)
        End Get
        Set(value As Double)
            _TotalRiskDeductions(Index) = value
        End Set
    End Property
    Private _BonusInYear As New ResultSet
    Friend Property BonusInYear(ByVal Index As Integer) As Double
        Get
            Return _BonusInYear(Index)
        End Get
        Set(value As Double)
            _BonusInYear(Index) = value
        End Set
    End Property
    Private _FundGrowthAnnual As New ResultSet
    ''' <summary>
    ''' Each index holds one stored value, because a write replaces what was there.
    ''' </summary>
    Friend Property FundGrowthAnnual(ByVal Index As Integer) As Double
        Get
            Return _FundGrowthAnnual(Index)
        End Get
        Set(value As Double)
            _FundGrowthAnnual(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' Friend, like _InitialPremCosts, so it can be cleared from outside the property.
    ''' </summary>
    Friend _FundRedInGrowth As New ResultSet
    ''' <summary>
    ''' Because the backing set is Friend, it can be emptied or swapped from outside; reads here
    ''' then follow whatever object the field holds.
    ''' </summary>
    Friend Property FundRedInGrowth(ByVal Index As Integer) As Double
        Get
            Return _FundRedInGrowth(Index)
        End Get
        Set(value As Double)
            _FundRedInGrowth(Index) = value
        End Set
    End Property

    'Growth Rates
    Friend _InitialVVGPremCosts As New ResultSet
    ''' <summary>
    ''' Each VVG series mirrors the plain series with the similar name but has its own ResultSet, so
    ''' writing one never changes the other. This backing set is Friend, like _InitialPremCosts.
    ''' </summary>
    Friend Property InitialVVGPremCosts(ByVal Index As Integer) As Double
        Get
            Return _InitialVVGPremCosts(Index)
        End Get
        Set(value As Double)
            _InitialVVGPremCosts(Index) = value
        End Set
    End Property
    Private _RenewalVVGPremCosts As New ResultSet
    ''' <summary>
    ''' Private backing, like RenewalPremCosts; the VVG and plain series can only be linked by
    ''' callers copying values.
    ''' </summary>
    Friend Property RenewalVVGPremCosts(ByVal Index As Integer) As Double
        Get
            Return _RenewalVVGPremCosts(Index)
        End Get
        Set(value As Double)
            _RenewalVVGPremCosts(Index) = value
        End Set
    End Property
    Private _BidOfferVVGPremCosts As New ResultSet
    Friend Property BidOfferVVGPremCosts(ByVal Index As Integer) As Double
        Get
            Return _BidOfferVVGPremCosts(Index)
        End Get
        Set(value As Double)
            _BidOfferVVGPremCosts(Index) = value
        End Set
    End Property
    Private _PolicyFeeVVGCosts As New ResultSet
    ''' <summary>
    ''' Separate from PolicyFeeCosts, so the two series can have different lengths depending on what
    ''' has been written.
    ''' </summary>
    Friend Property PolicyFeeVVGCosts(ByVal Index As Integer) As Double
        Get
            Return _PolicyFeeVVGCosts(Index)
        End Get
        Set(value As Double)
            _PolicyFeeVVGCosts(Index) = value
        End Set
    End Property
    Private _TotalVVGRiskDeductions As New ResultSet
    ''' <summary>
    ''' Stored independently of TotalRiskDeductions; this class does not enforce any total across
    ''' the two series.
    ''' </summary>
    Friend Property TotalVVGRiskDeductions(ByVal Index As Integer) As Double
        Get
            Return _TotalVVGRiskDeductions(Index)
        End Get
        Set(value As Double)
            _TotalVVGRiskDeductions(Index) = value
        End Set
    End Property
    Private _BonusVVGInYear As New ResultSet
    Friend Property BonusVVGInYear(ByVal Index As Integer) As Double
        Get
            Return _BonusVVGInYear(Index)
        End Get
        Set(value As Double)
            _BonusVVGInYear(Index) = value
        End Set
    End Property
    Private _FundVVGGrowthAnnual As New ResultSet
    ''' <summary>
    ''' Reading a year that was never written returns 0 rather than reusing the plain
    ''' FundGrowthAnnual value.
    ''' </summary>
    Friend Property FundVVGGrowthAnnual(ByVal Index As Integer) As Double
        Get
            Return _FundVVGGrowthAnnual(Index)
        End Get
        Set(value As Double)
            _FundVVGGrowthAnnual(Index) = value
        End Set
    End Property
    Private _FundVVGRedInGrowth As New ResultSet
    Friend Property FundVVGRedInGrowth(ByVal Index As Integer) As Double
        Get
            Return _FundVVGRedInGrowth(Index)
        End Get
        Set(value As Double)
            _FundVVGRedInGrowth(Index) = value
        End Set
    End Property
    Private _SumAssuredOutPut As New ResultSet
    ''' <summary>
    ''' This is a plain Double series; any per-life sums assured live in Life1 and Life2.
    ''' </summary>
    Friend Property SumAssuredOutPut(ByVal Index As Integer) As Double
        Get
            Return _SumAssuredOutPut(Index)
        End Get
        Set(value As Double)
            _SumAssuredOutPut(Index) = value
        End Set
    End Property
    Private _ValueArray As New ResultSet
    ''' <summary>
    ''' Despite the name, this is a ResultSet rather than an array. It needs no ReDim, and reading
    ''' past the end returns 0 instead of raising the exceptions that the real arrays further down
    ''' can throw.
    ''' </summary>
    Friend Property ValueArray(ByVal Index As Integer) As Double
        Get
            Return _ValueArray(Index)
        End Get
        Set(value As Double)
            _ValueArray(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' A single value, not a series.
    ''' </summary>
    Friend Mincheck As Double
    Private _YearEndFund As New ResultSet
    ''' <summary>
    ''' For example, if only years 0 to 9 have been written, YearEndFund(10) returns 0 instead of
    ''' throwing.
    ''' </summary>
    Friend Property YearEndFund(ByVal Index As Integer) As Double
        Get
            Return _YearEndFund(Index)
        End Get
        Set(value As Double)
            _YearEndFund(Index) = value
        End Set
    End Property

    Private _IncrPremiumArray As New ResultSet
    ''' <summary>
    ''' Backed by a ResultSet like the other series here, so it grows when written; the name does
    ''' not make it a .NET array.
    ''' </summary>
    Friend Property IncrPremiumArray(ByVal Index As Integer) As Double
        Get
            Return _IncrPremiumArray(Index)
        End Get
        Set(value As Double)
            _IncrPremiumArray(Index) = value
        End Set
    End Property

    Private _IncrPremiumArrayMth As New ResultSet
    ''' <summary>
    ''' Kept apart from IncrPremiumArray; writes to one never change the other.
    ''' </summary>
    Friend Property IncrPremiumArrayMth(ByVal Index As Integer) As Double
        Get
            Return _IncrPremiumArrayMth(Index)
        End Get
        Set(value As Double)
            _IncrPremiumArrayMth(Index) = value
        End Set
    End Property

    Private _IncrAllocPremiumArray As New ResultSet
    ''' <summary>
    ''' Also a ResultSet series, so its length depends only on the highest index written so far.
    ''' </summary>
    Friend Property IncrAllocPremiumArray(ByVal Index As Integer) As Double
        Get
            Return _IncrAllocPremiumArray(Index)
        End Get
        Set(value As Double)
            _IncrAllocPremiumArray(Index) = value
        End Set
    End Property

    Private _IncrAllocPremiumArrayFinal As New ResultSet
    ''' <summary>
    ''' Independent of IncrAllocPremiumArray; nothing here links a value in this series to the one
    ''' in the other.
    ''' </summary>
    Friend Property IncrAllocPremiumArrayFinal(ByVal Index As Integer) As Double
        Get
            Return _IncrAllocPremiumArrayFinal(Index)
        End Get
        Set(value As Double)
            _IncrAllocPremiumArrayFinal(Index) = value
        End Set
    End Property

    'Tranche Prem Info Table:
    Public TrancheInfoHolder(100, 5) As Double

    ''' <summary>
    ''' TrancheInfoHolder above is fixed at 101 by 6 entries, because array bounds are inclusive.
    ''' Indexing past 100 or 5 throws IndexOutOfRangeException. The arrays below start as Nothing,
    ''' and indexing one before it is sized with ReDim throws NullReferenceException.
    ''' </summary>
    Public AllocToDate() As Double
    ''' <summary>
    ''' Sized separately from AllocToDate, so the two arrays can have different lengths. ReDim
    ''' without Preserve discards existing values, while ReDim Preserve keeps them.
    ''' </summary>
    Public InitialCommMth() As Double
    ''' <summary>
    ''' Nothing ties its length to InitialCommMth, so check each array's UBound separately before a
    ''' shared loop.
    ''' </summary>
    Public RenewalCommMth() As Double
    ''' <summary>
    ''' One running value, not a series.
    ''' </summary>
    Public CumulativeRenewalIndxCases As Double '1.8.0 24/07/2014 : occasionalindexation

    ''' <summary>
    ''' Both lives' result sets exist on every Results, whether or not a second life is quoted.
    ''' </summary>
    Friend Life1 As New LifeResults
    ''' <summary>
    ''' A separate New instance from Life1, so the two lives never share a series.
    ''' </summary>
    Friend Life2 As New LifeResults

End Class
''' <summary>
''' Per-life benefit grids, sums assured and cover charges. Each is a ResultSet-backed series, so an
''' unset year reads as 0.
''' </summary>
Public Class LifeResults

    ''' <summary>
    ''' Created per LifeResults instance, so Life1 and Life2 each get their own grid.
    ''' </summary>
    Private _GridSISA As New ResultSet
    ''' <summary>
    ''' Default property: life(i) means GridSISA(i).
    ''' </summary>
    Default Friend Property GridSISA(ByVal Index As Integer) As Double
        Get
            ' This getter serves life(i) reads through the default property, and an unwritten year
            ' returns 0.
            Return _GridSISA(Index)
        End Get
        Set(value As Double)
            _GridSISA(Index) = value
        End Set
    End Property
    Private _GridLifeSA As New ResultSet
    ''' <summary>
    ''' Kept separate from GridSISA, so a value written to one grid never appears in the other.
    ''' </summary>
    Friend Property GridLifeSA(ByVal Index As Integer) As Double
        Get
            Return _GridLifeSA(Index)
        End Get
        Set(value As Double)
            _GridLifeSA(Index) = value
        End Set
    End Property
    Private _GridCDBSA As New ResultSet
    ''' <summary>
    ''' A third independent grid; the class does not enforce any total or ordering across the three
    ''' grids.
    ''' </summary>
    Friend Property GridCDBSA(ByVal Index As Integer) As Double
        Get
            Return _GridCDBSA(Index)
        End Get
        Set(value As Double)
            _GridCDBSA(Index) = value
        End Set
    End Property
    Private _SumAssSI As New ResultSet
    ''' <summary>
    ''' Holds its own values, not a view of GridSISA, so keeping the two consistent is up to the
    ''' callers.
    ''' </summary>
    Friend Property SumAssSI(ByVal Index As Integer) As Double
        Get
            Return _SumAssSI(Index)
        End Get
        Set(value As Double)
            _SumAssSI(Index) = value
        End Set
    End Property
    Private _SumAssLife As New ResultSet
    Friend Property SumAssLife(ByVal Index As Integer) As Double
        Get
            Return _SumAssLife(Index)
        End Get
        Set(value As Double)
            _SumAssLife(Index) = value
        End Set
    End Property
    Private _SumAssCDB As New ResultSet
    ''' <summary>
    ''' A ResultSet series, unlike the single CDBsaOut field below.
    ''' </summary>
    Friend Property SumAssCDB(ByVal Index As Integer) As Double
        Get
            Return _SumAssCDB(Index)
        End Get
        Set(value As Double)
            _SumAssCDB(Index) = value
        End Set
    End Property
    Private _ChargeForSICover As New ResultSet
    ''' <summary>
    ''' A charge series per year, stored apart from the sums assured; nothing here computes one from
    ''' the other.
    ''' </summary>
    Friend Property ChargeForSICover(ByVal Index As Integer) As Double
        Get
            Return _ChargeForSICover(Index)
        End Get
        Set(value As Double)
            _ChargeForSICover(Index) = value
        End Set
    End Property
    Private _ChargeForLFCover As New ResultSet
    Friend Property ChargeForLFCover(ByVal Index As Integer) As Double
        Get
            Return _ChargeForLFCover(Index)
        End Get
        Set(value As Double)
            _ChargeForLFCover(Index) = value
        End Set
    End Property
    Private _ChargeForCDBCover As New ResultSet
    ''' <summary>
    ''' Like the other cover charges, reading an unset year gives 0, so a missing charge cannot be
    ''' told apart from a zero charge.
    ''' </summary>
    Friend Property ChargeForCDBCover(ByVal Index As Integer) As Double
        Get
            Return _ChargeForCDBCover(Index)
        End Get
        Set(value As Double)
            _ChargeForCDBCover(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' Plain fields that stay False or 0 until assigned.
    ''' </summary>
    Public gboolCDBAsAmount As Boolean
    ''' <summary>
    ''' Both fields are declared on one line; each is a Double that starts at 0.
    ''' </summary>
    Public Rat As Double, RatL As Double
    ''' <summary>
    ''' A single value that is overwritten on each assignment, unlike the SumAssCDB series.
    ''' </summary>
    Friend CDBsaOut As Double
    ''' <summary>
    ''' Also a single Friend value, so it keeps only the last value assigned.
    ''' </summary>
    Friend LLDBsaOut As Double

End Class
