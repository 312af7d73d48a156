Imports SyraNor.Quotes.MelvaVel

Namespace GNR
    ''' <summary>
    ''' Text ids of the GNR messages, read through JaltaZo.GetText; where GNP or GNB show the same
    ''' message, the id is theirs.
    ''' </summary>
    Friend NotInheritable Class ErrorNumbers
        ''' <summary>
        ''' GCV.IdReachedMaxAge is also SKV's TooOldAtEntry, so both products show one text, and
        ''' editing that text changes both.
        ''' </summary>
        Public Const GNRYoungestLifeMustBeWithinSpecAge As Integer = GCV.IdReachedMaxAge
        ''' <summary>
        ''' This shares GCV.IdInvalidDate with SKV's MandatoryDataMissing, so both names resolve to
        ''' the same message.
        ''' </summary>
        Public Const GNRYoungestLifeMustBeWithinSpecAgeGreater As Integer = GCV.IdInvalidDate
        ''' <summary>
        ''' 16001 to 16003 are GNR's own ids, not taken from GCV. SKV's 16051 and 16052 lie in the
        ''' same band, so a new id here must differ from both.
        ''' </summary>
        Public Const GNRYoungestLifeMustBeWithinSpecAgeGreaterThanSP As Integer = 16001
        Public Const GNRPleaseEnterProportion As Integer = 16002
        Public Const GNRPleaseEnterPremium As Integer = 16003
        Public Const GNRZusatzOPT3 As Integer = GCV.IdMax
        Public Const GNRZusatzOPT4 As Integer = GCV.IdAnnualPremium
        Public Const GNRPleaseEnterProportion02 As Integer = 15620
        Public Const GNRCalcBasisTermAge As Integer = 15634
        Public Const GNRAgeRPStops As Integer = 15701
        Public Const GNRPaymentTerm As Integer = 6661
        ''' <summary>
        ''' The three date ids here are also SKV's EnterValidPolicyStartDate, SpecifyDateOfBirth and
        ''' SpecifyPolicyStartDate, so each pair shows one text.
        ''' </summary>
        Public Const PolicyStartDate As Integer = GCV.IdInvalidCommenceDate
        Public Const GNRInvalidDateOfBirth02 As Integer = GCV.IdInvalidDateOfBirth
        Public Const GNRInvalidDateOfBirth03 As Integer = GCV.IdCommDateDOB
        Public Const GNRPremiumMaxWarning As Integer = 14029
        Public Const GNRPremiumMinWarning As Integer = 14030
    End Class
End Namespace
