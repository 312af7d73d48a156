''' <summary>
''' Holds one age's rates as plain read-write Double properties with no checks. SKVRates.Load
''' creates one instance per SKV_Rates row and fills every property from a column of that row, keyed
''' by the row's age. Each rate comes in smoker and non-smoker forms, except CDB_Rate, which has a
''' single value, and the WOP pair, which splits by with and without inflation.
''' </summary>
Public Class ClsRateSKV

#Region "Member Variables"
    ''' <summary>
    ''' Filled from the CI_Smoker column; CI_NonSmoker_Rate comes from CI_Non_Smoker, and the other
    ''' smoker pairs follow the same pattern.
    ''' </summary>
    Private m_dCI_Smoker_Rate As Double
    Private m_dCI_NonSmoker_Rate As Double
    Private m_dLLDB_Smoker_Rate As Double
    Private m_dLLDB_NonSmoker_Rate As Double
    Private m_dLife_Smoker_Rate As Double
    Private m_dLife_NonSmoker_Rate As Double
    Private m_dAccelerated_Smoker_Rate As Double
    Private m_dAccelerated_NonSmoker_Rate As Double
    ''' <summary>
    ''' Filled from Accelerated_LLDB_Non_Smoker, where the column name puts LLDB before the smoker
    ''' part while the property puts it after.
    ''' </summary>
    Private m_dAccelerated_NonSmoker_LLDB_Rate As Double
    ''' <summary>
    ''' Filled from Accelerated_LLDB_Smoker.
    ''' </summary>
    Private m_dAccelerated_Smoker_LLDB_Rate As Double
    ''' <summary>
    ''' Filled from the CDB column.
    ''' </summary>
    Private m_dCDB_Rate As Double
    ''' <summary>
    ''' Filled from WOP_With_Inflation; m_dWOP_NonInflation comes from WOP_Without_Inflation.
    ''' </summary>
    Private m_dWOP_Inflation As Double
    Private m_dWOP_NonInflation As Double
#End Region

#Region "Properties"
    ''' <summary>
    ''' SKVRates.Load assigns these from row objects by implicit conversion, so a column holding
    ''' DBNull fails with InvalidCastException there rather than here.
    ''' </summary>
    Public Property CI_Smoker_Rate() As Double
        Get
            Return m_dCI_Smoker_Rate
        End Get
        Set(ByVal Value As Double)
            m_dCI_Smoker_Rate = Value
        End Set
    End Property
    Public Property CI_NonSmoker_Rate() As Double
        Get
            Return m_dCI_NonSmoker_Rate
        End Get
        Set(ByVal Value As Double)
            m_dCI_NonSmoker_Rate = Value
        End Set
    End Property

    Public Property LLDB_Smoker_Rate() As Double
        Get
            Return m_dLLDB_Smoker_Rate
        End Get
        Set(ByVal Value As Double)
            m_dLLDB_Smoker_Rate = Value
        End Set
    End Property


    Public Property LLDB_NonSmoker_Rate() As Double
        Get
            Return m_dLLDB_NonSmoker_Rate
        End Get
        Set(ByVal Value As Double)
            m_dLLDB_NonSmoker_Rate = Value
        End Set
    End Property


    Public Property Life_Smoker_Rate() As Double
        Get
            Return m_dLife_Smoker_Rate
        End Get
        Set(ByVal Value As Double)
            m_dLife_Smoker_Rate = Value
        End Set
    End Property


    Public Property Life_NonSmoker_Rate() As Double
        Get
            Return m_dLife_NonSmoker_Rate
        End Get
        Set(ByVal Value As Double)
            m_dLife_NonSmoker_Rate = Value
        End Set
    End Property


    Public Property Accelerated_Smoker_Rate() As Double
        Get
            Return m_dAccelerated_Smoker_Rate
        End Get
        Set(ByVal Value As Double)
            m_dAccelerated_Smoker_Rate = Value
        End Set
    End Property


    Public Property Accelerated_NonSmoker_Rate() As Double
        Get
            Return m_dAccelerated_NonSmoker_Rate
        End Get
        Set(ByVal Value As Double)
            m_dAccelerated_NonSmoker_Rate = Value
        End Set
    End Property

    
    Public Property Accelerated_NonSmoker_LLDB_Rate() As Double
        Get
            Return m_dAccelerated_NonSmoker_LLDB_Rate
        End Get
        Set(ByVal Value As Double)
            m_dAccelerated_NonSmoker_LLDB_Rate = Value
        End Set
    End Property

   
    Public Property Accelerated_Smoker_LLDB_Rate() As Double
        Get
            Return m_dAccelerated_Smoker_LLDB_Rate
        End Get
        Set(ByVal Value As Double)
            m_dAccelerated_Smoker_LLDB_Rate = Value
        End Set
    End Property


    Public Property CDB_Rate() As Double
        Get
            Return m_dCDB_Rate
        End Get
        Set(ByVal Value As Double)
            m_dCDB_Rate = Value
        End Set
    End Property

    Public Property WOP_Inflation() As Double
        Get
            Return m_dWOP_Inflation
        End Get
        Set(ByVal Value As Double)
            m_dWOP_Inflation = Value
        End Set
    End Property


    Public Property WOP_NonInflation() As Double
        Get
            Return m_dWOP_NonInflation
        End Get
        Set(ByVal Value As Double)
            m_dWOP_NonInflation = Value
        End Set
    End Property
#End Region

End Class
