' Input and result types named by IRLSBusinessDomain. Nothing implements or calls that interface yet, so no caller reads a member of them.
Public Class RLSBasicData
End Class

Public Class RLSBenefitResult
End Class

Public Class RLSBenefitandPremiumResult
End Class

Public Class RLSPremiumResult
End Class
