Namespace Products.BUS

    ''' <summary>
    ''' StandardOption is 0; OfferOption1 and OfferOption2 match Printing.OfferOptions values 1 and
    ''' 2.
    ''' </summary>
    Public Enum OfferOptions
		
        StandardOption
		
        OfferOption1
		
        OfferOption2
        ' Other names the callers use for the values above.
        Standard = StandardOption
        Rate = StandardOption
        Fix_benefit = OfferOption1
        Figures_Based_on_Benefit_Amount = OfferOption1
        Fix_premium = OfferOption2
        Figures_Based_on_Premium_Amount = OfferOption2
	End Enum

End Namespace
