Namespace Products.GNR

	''' <summary>
	''' Same values as FKP sp_PaymentMode; the combined member is 2.
	''' </summary>
	Public Enum sp_PaymentMode

		Einzahlung

		Kapitalubertragung

        Einzahlung_Kapitalubertragung
        ' Further values the callers use.
        Fs = 3
        FsBu = 4
        Pa = 5
        PremiumHolidays = 6
        Withdrawals = 7
        ' Other names the callers use for the values above.
        Regular = Einzahlung

	End Enum

End Namespace
