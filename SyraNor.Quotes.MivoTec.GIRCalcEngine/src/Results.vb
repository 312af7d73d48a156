''' <summary>
''' Holds a quote's calculated outputs: scalar totals and flags, per-index series, and series split
''' a second time by a growth-rate index. Each single-index series is a ResultSet, a list of Double
''' that pads itself with zeros on write and reads 0 past its end, so callers may fill entries in
''' any order without sizing first. Two-key series live in a ResultSetGroup, whose getter creates
''' missing ResultSets on demand, so even a read can extend it. The single-index ResultSets are
''' created in the constructor, while the group fields are created at declaration. Tests carries two
''' Boolean flags that start False.
''' </summary>
Class Results

    Private m_liTermYear As Integer
    Private m_ddMaximumCoverPrem As Double

    Private m_ddAnnuityLife As ResultSet
    Private m_ddTotalRPPremiumsPaid As Double

    ''' <summary>
    ''' Public field read and written directly, with no backing property.
    ''' </summary>
    Public dSinglePrem As Double
    Private m_dSingleSV As New ResultSetGroup
    Private m_dSingleFund As New ResultSetGroup
    Private m_ddBusinessWOP As Double

    Private m_dSP_RegIncomeInYear As New ResultSetGroup
    Private m_dSP_BenefitBase As New ResultSetGroup

    ''' <summary>
    ''' Exposed as a field rather than through a typed property, so callers index it through
    ''' ResultSet's default property, e.g. Prem(3).
    ''' </summary>
    Friend Prem As ResultSet
    Private m_dFirstIncPayment As ResultSet

    Private m_dInitialCost As ResultSet
    Private m_dManagementFee As ResultSet
    Private m_dGuaranteeCharge As ResultSet

    Private m_dRegularAnnFundGrowthAmt As ResultSet
    Private m_BonusInYear As ResultSet
    Private m_dRegularSurrPen As ResultSet
    Private m_dRegularAdminFee As ResultSet
    Private m_dRegularBidOffer As ResultSet

    Private m_bdSP_NegFundValues As Boolean
    Private m_ddSP_MaxRegularDrawdownAmt As Double
    Private m_bdSP_ValidRegularDrawdownAmt As Boolean

    Property iTermYear() As Integer
        Get
            iTermYear = m_liTermYear
        End Get
        Set(ByVal Value As Integer)
            m_liTermYear = Value
        End Set
    End Property
    Property dMaximumCoverPrem() As Double
        Get
            dMaximumCoverPrem = m_ddMaximumCoverPrem
        End Get
        Set(ByVal Value As Double)
            m_ddMaximumCoverPrem = Value
        End Set
    End Property
    Property dAnnuityLife(ByVal index As Integer) As Double
        Get
            dAnnuityLife = m_ddAnnuityLife.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_ddAnnuityLife.ValueElement(index) = Value
        End Set

    End Property
    ''' <summary>
    ''' Being the Default property, results(i) reads or writes this bid/offer series without naming
    ''' it.
    ''' </summary>
    Default Property dRegularBidOffer(ByVal index As Integer) As Double
        Get
            dRegularBidOffer = m_dRegularBidOffer.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dRegularBidOffer.ValueElement(index) = Value
        End Set
    End Property
    Property dRegularAdminFee(ByVal index As Integer) As Double
        Get
            dRegularAdminFee = m_dRegularAdminFee.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dRegularAdminFee.ValueElement(index) = Value
        End Set
    End Property
    Property dRegularSurrPen(ByVal index As Integer) As Double
        Get
            dRegularSurrPen = m_dRegularSurrPen.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dRegularSurrPen.ValueElement(index) = Value
        End Set
    End Property

    Property BonusInYear(ByVal index As Integer) As Double
        Get
            BonusInYear = m_BonusInYear.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_BonusInYear.ValueElement(index) = Value
        End Set
    End Property

    Property dTotalRPPremiumsPaid() As Double
        Get
            dTotalRPPremiumsPaid = m_ddTotalRPPremiumsPaid
        End Get
        Set(ByVal Value As Double)
            m_ddTotalRPPremiumsPaid = Value
        End Set
    End Property


    Property dBusinessWOP() As Double
        Get
            dBusinessWOP = m_ddBusinessWOP
        End Get
        Set(ByVal Value As Double)
            m_ddBusinessWOP = Value
        End Set
    End Property


    Property dRegularAnnFundGrowthAmt(ByVal index As Integer) As Double
        Get
            dRegularAnnFundGrowthAmt = m_dRegularAnnFundGrowthAmt.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dRegularAnnFundGrowthAmt.ValueElement(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' IRate picks the ResultSet within the group and index picks the entry within that set.
    ''' Reading an IRate not yet seen creates an empty set and yields 0.
    ''' </summary>
    Property dSP_RegIncomeInYear(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            dSP_RegIncomeInYear = m_dSP_RegIncomeInYear.ResultSet(IRate).ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dSP_RegIncomeInYear.ResultSet(IRate).ValueElement(index) = Value
        End Set
    End Property

    Property dSP_BenefitBase(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            dSP_BenefitBase = m_dSP_BenefitBase.ResultSet(IRate).ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dSP_BenefitBase.ResultSet(IRate).ValueElement(index) = Value
        End Set
    End Property

    Property dFirstIncPayment(ByVal index As Integer) As Double
        Get
            dFirstIncPayment = m_dFirstIncPayment.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dFirstIncPayment.ValueElement(index) = Value
        End Set
    End Property

    Property dGuaranteeCharge(ByVal index As Integer) As Double
        Get
            dGuaranteeCharge = m_dGuaranteeCharge.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dGuaranteeCharge.ValueElement(index) = Value
        End Set
    End Property
    Property dManagementFee(ByVal index As Integer) As Double
        Get
            dManagementFee = m_dManagementFee.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dManagementFee.ValueElement(index) = Value
        End Set
    End Property
    Property dInitialCost(ByVal index As Integer) As Double
        Get
            dInitialCost = m_dInitialCost.ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dInitialCost.ValueElement(index) = Value
        End Set
    End Property

    Property dSingleFund(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            dSingleFund = m_dSingleFund.ResultSet(IRate).ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dSingleFund.ResultSet(IRate).ValueElement(index) = Value
        End Set
    End Property

    Property dSingleSV(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            dSingleSV = m_dSingleSV.ResultSet(IRate).ValueElement(index)
        End Get
        Set(ByVal Value As Double)
            m_dSingleSV.ResultSet(IRate).ValueElement(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Floors the single-premium fund at zero without changing what is stored, e.g. a stored -150.5
    ''' reads as 0 while 200 reads as 200.
    ''' </summary>
    ReadOnly Property dTotalFund(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            dTotalFund = SharedFunctionality.MaxDouble(dSingleFund(index, IRate), 0.0)
        End Get

    End Property

    ''' <summary>
    ''' Same zero floor as dTotalFund, applied to the single-premium surrender value.
    ''' </summary>
    ReadOnly Property dTotalSV(ByVal index As Integer, ByVal IRate As Integer) As Double
        Get
            dTotalSV = SharedFunctionality.MaxDouble(dSingleSV(index, IRate), 0.0)
        End Get
    End Property

    Property dSP_NegFundValues() As Boolean
        Get
            dSP_NegFundValues = m_bdSP_NegFundValues
        End Get

        Set(ByVal Value As Boolean)
            m_bdSP_NegFundValues = Value
        End Set
    End Property

    Property dSP_MaxRegularDrawdownAmt() As Double
        Get
            dSP_MaxRegularDrawdownAmt = m_ddSP_MaxRegularDrawdownAmt
        End Get
        Set(ByVal Value As Double)
            m_ddSP_MaxRegularDrawdownAmt = Value
        End Set
    End Property

    Property dSP_ValidRegularDrawdownAmt() As Boolean
        Get
            dSP_ValidRegularDrawdownAmt = m_bdSP_ValidRegularDrawdownAmt
        End Get
        Set(ByVal Value As Boolean)
            m_bdSP_ValidRegularDrawdownAmt = Value
        End Set
    End Property

    Friend GrowthRatelessRIY As Decimal
    Friend RIYwithFMC As Double
    Friend RIY As Double
    Friend GrossGrowthRate As Double
    Friend FundManagementPercentFee As Double

    ''' <summary>
    ''' Every single-index property dereferences its ResultSet, so each one must be created here
    ''' before any indexed read or write. The scalar assignments go through the properties and only
    ''' restate their default of zero.
    ''' </summary>
    Public Sub New()
        dTotalRPPremiumsPaid = 0.0
        dBusinessWOP = 0.0
        dSP_MaxRegularDrawdownAmt = 0.0
        Prem = New ResultSet

        m_dFirstIncPayment = New ResultSet

        m_dInitialCost = New ResultSet
        m_dManagementFee = New ResultSet
        m_dGuaranteeCharge = New ResultSet

        m_dRegularAnnFundGrowthAmt = New ResultSet
        m_BonusInYear = New ResultSet
        m_dRegularSurrPen = New ResultSet
        m_dRegularAdminFee = New ResultSet
        m_dRegularBidOffer = New ResultSet
        m_ddAnnuityLife = New ResultSet

    End Sub

End Class

''' <summary>
''' Two Boolean flags behind Friend properties; the constructor sets both to False, which is also
''' their default.
''' </summary>
Class Tests
    Private _MinimumInvoked As Boolean
    Private _MaximumInvoked As Boolean

    Friend Property MinimumInvoked() As Boolean
        Get
            Return _MinimumInvoked
        End Get
        Set(ByVal value As Boolean)
            _MinimumInvoked = value
        End Set
    End Property

    Friend Property MaximumInvoked() As Boolean
        Get
            Return _MaximumInvoked
        End Get
        Set(ByVal value As Boolean)
            _MaximumInvoked = value
        End Set
    End Property


    Public Sub New()
        MaximumInvoked = False
        MinimumInvoked = False
    End Sub

End Class

''' <summary>
''' A growable series of Double addressed by a zero-based index.
''' </summary>
Class ResultSet
    Private _ValueElement As List(Of Double)

    Public Sub New()
        _ValueElement = New List(Of Double)
    End Sub

    Default Property ValueElement(ByVal index As Integer) As Double
        Get
            ' A read past the end returns Nothing, which for Double is 0.0, so an unwritten
            ' position reads as zero instead of throwing. A negative index still reaches List.Item
            ' and throws ArgumentOutOfRangeException.
            If (_ValueElement.Count > index) Then
                Return _ValueElement.Item(index)
            Else
                Return Nothing
            End If
        End Get

        Set(ByVal Value As Double)

            ' Pads with zeros up to index before assigning. For example, with Count 2 and index 4,
            ' entries 2, 3 and 4 are added as 0, and then entry 4 is overwritten with Value.
            If (_ValueElement.Count <= index) Then
                While (_ValueElement.Count < (index + 1))
                    _ValueElement.Add(0)
                End While

            End If
            _ValueElement.Item(index) = Value

        End Set
    End Property


    ''' <summary>
    ''' Empties the series; later reads return 0 until entries are set again.
    ''' </summary>
    Public Sub Clear()
        _ValueElement.Clear()
    End Sub
End Class

''' <summary>
''' A list of ResultSet indexed by a growth-rate slot, giving a two-dimensional table of Double.
''' </summary>
Class ResultSetGroup
    Private _Resultset As List(Of ResultSet)

    Public Sub New()
        _Resultset = New List(Of ResultSet)
    End Sub


    Default Property ResultSet(ByVal index As Integer) As ResultSet
        Get
            ' Unlike ResultSet, the getter also grows the list. Reading slot 3 of an empty group
            ' appends four new ResultSets and returns the last one, so the caller always gets a
            ' live set whose writes persist in the group.
            If (_Resultset.Count <= index) Then
                While (_Resultset.Count < (index + 1))
                    _Resultset.Add(New ResultSet)
                End While
            End If
            Return _Resultset.Item(index)
        End Get

        Set(ByVal Value As ResultSet)

            ' Pads with fresh ResultSets the same way, then replaces the slot, so the caller's set
            ' becomes the one stored at that index.
            If (_Resultset.Count <= index) Then
                While (_Resultset.Count < (index + 1))
                    _Resultset.Add(New ResultSet)
                End While

            End If
            _Resultset.Item(index) = Value

        End Set
    End Property


End Class
