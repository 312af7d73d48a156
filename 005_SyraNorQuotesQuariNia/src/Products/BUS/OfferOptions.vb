Namespace Products.BUS

    ''' <summary>
    ''' StandardOption is 0; OfferOption1 and OfferOption2 match Printing.OfferOptions values 1 and
    ''' 2.
    ''' </summary>
    Public Enum OfferOptions
		
        StandardOption
		
        OfferOption1
		
        OfferOption2
	End Enum

End Namespace
