Namespace Products.GNP

    ''' <summary>
    ''' Values match FKP; GNR appends Target_BUZ as 5 after these.
    ''' </summary>
    Public Enum CalculationBasis
        
        Premium_Led_B
        
        Target_MaturityVal_MG
        
        Target_GuarMaturityVal_GG
        
        Target_Annuity_MM
        
        Target_DynamicAnnuity
    End Enum
End Namespace
