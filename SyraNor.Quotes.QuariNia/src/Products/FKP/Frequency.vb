' Frequencies from Monthly at 0 to Yearly at 3.
Namespace Products.FKP


    Public Enum Frequency
        Monthly
        Quarterly
        Half_Yearly
        Yearly
    End Enum

End Namespace
