Option Strict On
Option Explicit On

Imports SyraNor.Quotes.BelveRa.Products
Imports System

Namespace Global.SyraNor.Quotes.BelveRa.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class SubReportNames
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SyraNor.Quotes.BelveRa.SubReportNames", GetType(SubReportNames).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property BUCharges() As String
            Get
                Return ResourceManager.GetString("BUCharges", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FKPFundValues01() As String
            Get
                Return ResourceManager.GetString("FKPFundValues01", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FKPFundValues02() As String
            Get
                Return ResourceManager.GetString("FKPFundValues02", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FKPSurrenderPenalties() As String
            Get
                Return ResourceManager.GetString("FKPSurrenderPenalties", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FundValues() As String
            Get
                Return ResourceManager.GetString("FundValues", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GIRSurrenderPenalties() As String
            Get
                Return ResourceManager.GetString("GIRSurrenderPenalties", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GNP_RP_RiderPI() As String
            Get
                Return ResourceManager.GetString("GNP_RP_RiderPI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_BU() As String
            Get
                Return ResourceManager.GetString("IPID_BU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_GFVP() As String
            Get
                Return ResourceManager.GetString("IPID_GFVP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_GIR() As String
            Get
                Return ResourceManager.GetString("IPID_GIR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_GNPBU() As String
            Get
                Return ResourceManager.GetString("IPID_GNPBU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_GNPCI() As String
            Get
                Return ResourceManager.GetString("IPID_GNPCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_GNPEU() As String
            Get
                Return ResourceManager.GetString("IPID_GNPEU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_GNPLC() As String
            Get
                Return ResourceManager.GetString("IPID_GNPLC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_GNPWOP() As String
            Get
                Return ResourceManager.GetString("IPID_GNPWOP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_RLS() As String
            Get
                Return ResourceManager.GetString("IPID_RLS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_SKV() As String
            Get
                Return ResourceManager.GetString("IPID_SKV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_SKV2nd() As String
            Get
                Return ResourceManager.GetString("IPID_SKV2nd", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_SKV2nd_8_5() As String
            Get
                Return ResourceManager.GetString("IPID_SKV2nd_8_5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IPID_SKV8_5() As String
            Get
                Return ResourceManager.GetString("IPID_SKV8_5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PIB_BU() As String
            Get
                Return ResourceManager.GetString("PIB_BU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PIB_RP() As String
            Get
                Return ResourceManager.GetString("PIB_RP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PIB_SP() As String
            Get
                Return ResourceManager.GetString("PIB_SP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PIB_WOP() As String
            Get
                Return ResourceManager.GetString("PIB_WOP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PreClaimIndexation() As String
            Get
                Return ResourceManager.GetString("PreClaimIndexation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PremiumHolidayRep() As String
            Get
                Return ResourceManager.GetString("PremiumHolidayRep", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PUPTable() As String
            Get
                Return ResourceManager.GetString("PUPTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SKVTable() As String
            Get
                Return ResourceManager.GetString("SKVTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SurrenderPenalties() As String
            Get
                Return ResourceManager.GetString("SurrenderPenalties", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SurrenderValues() As String
            Get
                Return ResourceManager.GetString("SurrenderValues", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
