Namespace Products.GNR

	''' <summary>
	''' Same values as FKP sp_PaymentMode; the combined member is 2.
	''' </summary>
	Public Enum sp_PaymentMode

		Einzahlung

		Kapitalubertragung

        Einzahlung_Kapitalubertragung

	End Enum

End Namespace
