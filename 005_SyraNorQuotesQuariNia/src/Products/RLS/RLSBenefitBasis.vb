Namespace Products.RLS

	''' <summary>
	''' Dual_Life is 0, so an unset basis reads as Dual_Life.
	''' </summary>
	Public Enum RLSBenefitBasis

		Dual_Life

		Joint_Life

	End Enum

End Namespace
