' Kinds of option data, numbered 0 to 4 in declaration order.
Namespace Products.GFV
    Public Enum OptionDataTypes

        Premium

        Waiver

        Dread

        Benefit

        GuaranteedValue
    End Enum
End Namespace
