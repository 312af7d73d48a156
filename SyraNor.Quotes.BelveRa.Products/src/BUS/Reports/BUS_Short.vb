' Defines a strongly typed Crystal Reports wrapper for an embedded report layout, plus a component
' that hands out instances of it to the Crystal report cache. BUS_Short works out which embedded
' .rpt to load from its fixed resource-name overrides. It reaches the layout's sections and
' parameter fields purely by ordinal position, so its accessors are only correct while the .rpt
' keeps the same ordering. CachedBUS_Short implements ICachedReport: the caching host asks it for
' a fresh BUS_Short through CreateReport and reads its fixed cacheability, timeout and key
' settings. The two classes share no state beyond the Site that CreateReport copies onto each new
' report.
Option Strict On
Option Explicit On

Imports log4net
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Drawing

Imports SyraNor.Quotes.BelveRa.Common
Imports SyraNor.Quotes.QuariNia

Namespace BUS.Reports

''' <summary>
''' Typed report: ReportClass works out which report definition to load from the name properties
''' overridden below, so the class needs no loading code of its own.
''' </summary>
Public Class BUS_Short
    Inherits ReportClass

    ''' <summary>
    ''' Adds no setup of its own; everything the base class needs comes from the overridden
    ''' properties.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Overrides Property ResourceName As String
        Get
            ' Plain file name of the layout; the setter below discards any assigned value, so this
            ' name cannot be changed at run time.
            Return "BUS_Short.rpt"
        End Get
        Set(value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator As Boolean
        Get
            ' Fixed at True, and the empty setter means assignments have no effect.
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName As String
        Get
            ' Must equal the manifest name under which the .rpt is embedded in the assembly
            ' (namespace prefix plus file name); if the file or the project's root namespace
            ' moves, the resource is no longer found under this name.
            Return "SyraNor.Quotes.BelveRa.BUS_Short.rpt"
        End Get
        Set(value As String)
        End Set
    End Property

    ''' <summary>
    ''' Each section accessor returns ReportDefinition.Sections at a fixed position, not by name.
    ''' The attributes hide the property from the designer's property grid and keep it out of
    ''' designer-serialized code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section22() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 0 here, while Section1 below is position 1 and Section27 is position 2: the
            ' number in a name says nothing about where the section sits. Adding, removing or
            ' reordering sections in the .rpt makes these accessors return the wrong section or go
            ' out of range.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section27() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The detail sections take positions 3 to 6 in the order 6, 3, 5, 4, so pick a detail
            ' band by its position, not by the digit in its name.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Positions 7 and 8 fall between the two groups of detail sections, which take 3–6 and
            ' 9–10.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section47() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Positions 11 and 12 are the last two; a layout with fewer than 13 sections makes
            ' these getters throw.
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

    ''' <summary>
    ''' Parameter accessors index DataDefinition.ParameterFields by position, 0 through 20, which is
    ''' 21 parameters in all. A value set through one of them goes to whatever parameter holds that
    ''' slot in the .rpt. If the parameter order in the layout changes, the accessors and the layout
    ''' must be changed together.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DOB() As CrystalDecisions.Shared.IParameterField
        Get
            ' Returns the IParameterField interface, so callers see only the members that
            ' interface declares.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ClientName() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CommDate() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_InsuredName() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CoverageEndDate() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MonthlyIncome() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DeferredPeriod() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Premium() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_PaymentFreq() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IndexationPre() As CrystalDecisions.Shared.IParameterField
        Get
            ' The IndexationPre parameter (slot 9) is a separate field from IndexationPreText
            ' (slot 18); setting one does not fill the other.
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IndexationPost() As CrystalDecisions.Shared.IParameterField
        Get
            ' The same pairing holds here: slot 10 is distinct from IndexationPostText at slot 19.
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ReportType() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SmokerStatus() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Occupation() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_EducationLevel() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_OfficeWorkPerc() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ClaimEndDate() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ReportLayout() As CrystalDecisions.Shared.IParameterField
        Get
            ' ReportLayout (17) and ReportType (11) are separate parameters, and each has to be
            ' supplied on its own.
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IndexationPreText() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IndexationPostText() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ReportOption() As CrystalDecisions.Shared.IParameterField
        Get
            ' Slot 20 is the highest index used, so the layout must declare at least 21 parameter
            ' fields for every accessor to work.
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property
End Class

''' <summary>
''' The toolbox icon is taken from the "report.bmp" resource located next to the ExportOptions type
''' in the Crystal shared assembly. The component itself is the object a page or viewer holds, and
''' it creates BUS_Short reports on demand.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), _
    "report.bmp")> _
Public Class CachedBUS_Short
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        ' Component's constructor leaves Site as Nothing until a container sites the component.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' indicates if the report is cacheable
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Always reports itself as cacheable; the setter ignores values, so only a derived
            ' class overriding this property can change it.
            Return True
        End Get
        Set
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' indicates if the subreports should be "burst' and cached separately 
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Fixed at False whatever is assigned; as with the other ICachedReport properties, the
            ' setter discards its value.
            Return False
        End Get
        Set
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' the number of minutes for report expiration
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Expiry comes from the shared CachedReportConstants.DEFAULT_TIMEOUT TimeSpan, so this
            ' report expires on the same schedule as any other report using that constant, unless
            ' a subclass overrides the property.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a brand-new BUS_Short, so the cache, not this component, decides when
    ''' instances are reused; this component keeps no reference to the reports it returns.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rptDoc As ReportDocument
        rptDoc = New BUS_Short()
        ' Hands the component's Site, which is Nothing when unsited, to the new report so both
        ' resolve services through the same container.
        rptDoc.Site = Site
        Return rptDoc
    End Function

    ''' <summary>
    ''' The request argument is never read; what the key depends on is left to the caching
    ''' infrastructure whenever Nothing is returned.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String

        'The default cache key is produced internally by ReportClientDocument
        'based on the data passed into ReportSourceBase.SetupRequestContext.
        'This is enough in most cases to uniquely identify a report instance. 
        'But in some cases, a custom key is needed to more specifically identify it,
        'usually to account for database or session info that should make it 
        'unique in a your Web application.
        '
        'Returning Nothing here (the default) indicates the default key should be used. 
        'Most applications should not need a custom key, and can just return Nothing.
        key = Nothing

        Return key
    End Function

End Class

End Namespace
