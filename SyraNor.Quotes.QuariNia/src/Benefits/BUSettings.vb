Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums

Namespace Benefits

    ''' <summary>
    ''' BU (occupational disability) rider of GNB, GNP and GNR. ID is the key of its row in the
    ''' BUBenefit table; 0 means the row does not exist yet.
    ''' </summary>
    Public Class BUSettings

        Public Property ID As Integer
        Public Property HasBenefit As Boolean
        Public Property SumAssured As Double
        Public Property StartAge As Integer
        Public Property ClaimEndAge As Integer
        Public Property DeferredPeriod As DeferredPeriod
        Public Property PreClaimIndexation As PreClaimIndexation
        Public Property PostClaimEscalation As PostClaimEscalation
        Public Property PercentAdd As Integer
        Public Property PerMilleAdd As Integer
        Public Property PerMilleDur As Integer

        Public ReadOnly Property HasRatings As Boolean
            Get
                Return PercentAdd > 0 OrElse PerMilleAdd > 0 OrElse PerMilleDur > 0
            End Get
        End Property

        ''' <summary>
        ''' Cover ends at the claim end age, lowered to the occupation's maximum retirement age when
        ''' that is smaller; a maximum of 50 always applies. Nothing while the occupation class is 0.
        ''' </summary>
        Public Function CoverageEndAge(ByVal lifeAssured As Client) As Integer?
            Dim maxAge As Integer = lifeAssured.OccupationDetails.MaxRetirementAge
            If lifeAssured.OccupationDetails.OccupationClass = 0 Then Return Nothing
            If maxAge = 50 OrElse (maxAge > 0 AndAlso maxAge < ClaimEndAge) Then Return maxAge
            Return ClaimEndAge
        End Function

        Public Function YearsToClaimEndAge(ByVal ageAtCommencement As Integer) As Integer?
            Return ClaimEndAge - ageAtCommencement
        End Function

        Public Function YearsToCoverageEndAge(ByVal lifeAssured As Client, ByVal ageAtCommencement As Integer) As Integer?
            Return CoverageEndAge(lifeAssured) - ageAtCommencement
        End Function

        ''' <summary>
        ''' Compares the benefit's settings; ID, the row key, plays no part.
        ''' </summary>
        Public Function IsEqual(ByVal other As BUSettings) As Boolean
            Return HasBenefit = other.HasBenefit AndAlso SumAssured = other.SumAssured AndAlso
                StartAge = other.StartAge AndAlso ClaimEndAge = other.ClaimEndAge AndAlso
                DeferredPeriod = other.DeferredPeriod AndAlso PreClaimIndexation = other.PreClaimIndexation AndAlso
                PostClaimEscalation = other.PostClaimEscalation AndAlso PercentAdd = other.PercentAdd AndAlso
                PerMilleAdd = other.PerMilleAdd AndAlso PerMilleDur = other.PerMilleDur
        End Function

    End Class

End Namespace
