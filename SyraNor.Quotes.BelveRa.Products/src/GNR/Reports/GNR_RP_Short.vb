Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Namespace GNR.Reports
    
    ''' <summary>
    ''' This is the report definition for the short quote printout, loaded from the embedded
    ''' GNR_RP_Short.rpt.
    ''' </summary>
    Public Class GNR_RP_Short
        Inherits ReportClass
        
        ''' <summary>
        ''' Together with FullResourceName, this override tells the ReportClass base which embedded
        ''' report to load. Each value is a literal, not a stored field, so every instance of this
        ''' class names the same file.
        ''' </summary>
        Public Overrides Property ResourceName() As String
            Get
                ' This is the bare file name of the same embedded report. The setter ignores
                ' assignments, so both names stay fixed.
                Return "GNR_RP_Short.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' The flag is a constant rather than stored state, so every instance of this report
        ''' returns the same value, however it was created or configured.
        ''' </summary>
        Public Overrides Property NewGenerator() As Boolean
            Get
                ' This always returns true, because the setter ignores any value.
                Return true
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' This name differs from ResourceName only by the "SyraNor.Quotes.BelveRa." prefix. Both
        ''' strings must end in the same file name, or the two properties would point at different
        ''' resources.
        ''' </summary>
        Public Overrides Property FullResourceName() As String
            Get
                ' This must match the manifest resource name of the embedded GNR_RP_Short.rpt
                ' exactly, because the report is loaded from that resource. Its prefix is shorter
                ' than this class's namespace, so renaming the namespace does not change it; the
                ' resource and this string must change together.
                Return "SyraNor.Quotes.BelveRa.GNR_RP_Short.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' These accessors are hidden from the property grid and left out of designer-generated
        ''' code, so they are never serialized or assigned at design time.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section31() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Each section property indexes ReportDefinition.Sections by its position in
                ' GNR_RP_Short.rpt, from 0 to 45. The names do not follow that order: Section31 is
                ' index 0 and Section2 is index 45. Adding, removing or reordering sections in the
                ' report file shifts these positions. A property would then return a different
                ' section, or throw for an index past the end, so these properties must be updated
                ' whenever the file changes.
                Return Me.ReportDefinition.Sections(0)
            End Get
        End Property
        
        ''' <summary>
        ''' Section1 happens to sit at index 1. That match is a coincidence of naming, since
        ''' Section31 takes index 0 just above.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(1)
            End Get
        End Property
        
        ''' <summary>
        ''' Section88 reads index 2, the third section. The 88 in its name is not a position,
        ''' because the report has only 46 sections.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section88() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(2)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection3 reads index 3. Its neighbour DetailSection1 takes index 4, so the detail
        ''' numbers are not in index order either.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(3)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection1 reads index 4. Code that wants the first detail section by name gets the
        ''' fifth section of the report.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(4)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection7 reads index 5. Indices 3 through 8 are read by six DetailSection
        ''' properties in a row.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(5)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection9 reads index 6. Between DetailSection7 and this one, no DetailSection8
        ''' appears in the sequence.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection9() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(6)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection10 reads index 7, one step after DetailSection9. This is one of the few
        ''' places where consecutive names meet consecutive indices.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection10() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(7)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection11 reads index 8, the last of the run of detail properties that started at
        ''' index 3.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection11() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(8)
            End Get
        End Property
        
        ''' <summary>
        ''' Section10 reads index 9 and breaks the run of detail names. Do not confuse it with
        ''' DetailSection10 at index 7.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section10() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(9)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection33 reads index 10. The highest detail number appears early, so the name
        ''' gives no hint of the section's place in the file.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection33() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(10)
            End Get
        End Property
        
        ''' <summary>
        ''' Section18 reads index 11. DetailSection18, a different property, reads index 36.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section18() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(11)
            End Get
        End Property
        
        ''' <summary>
        ''' Section29 reads index 12. Two Section properties sit together here, at indices 11 and
        ''' 12, between runs of detail sections.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section29() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(12)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection13 reads index 13, so its number matches its index, like Section1.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection13() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(13)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection12 reads index 14, one after DetailSection13. The names count down here
        ''' while the indices count up.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection12() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(14)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection14 reads index 15. Indices 13 to 18 form another run of six DetailSection
        ''' properties.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection14() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(15)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection15 reads index 16, directly after DetailSection14.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection15() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(16)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection6 reads index 17. A low detail number appears well after DetailSection33 at
        ''' index 10.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(17)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection2 reads index 18. It closes the run that began at index 13.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(18)
            End Get
        End Property
        
        ''' <summary>
        ''' Section17 reads index 19. Compare DetailSection17 at index 35, a separate property and
        ''' section.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section17() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(19)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection16 reads index 20. It follows Section17 directly, not DetailSection15 at
        ''' index 16.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection16() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(20)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection22 reads index 21, so its number and its index differ by one.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection22() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(21)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection8 reads index 22. It is the missing number between DetailSection7 (index 5)
        ''' and DetailSection9 (index 6).
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(22)
            End Get
        End Property
        
        ''' <summary>
        ''' Section30 reads index 23, while DetailSection30 reads index 25. The two names differ
        ''' only by prefix and point at different sections.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section30() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(23)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection32 reads index 24. It sits one index before DetailSection30, which again
        ''' shows the names out of order.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection32() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(24)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection30 reads index 25, the last detail property before two Section properties.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection30() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(25)
            End Get
        End Property
        
        ''' <summary>
        ''' Section80 reads index 26. Like Section88, its number exceeds the section count of 46.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section80() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(26)
            End Get
        End Property
        
        ''' <summary>
        ''' Section57 reads index 27. It is directly followed by DetailSection4 at 28 and Section59
        ''' at 29.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section57() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(27)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection4 reads index 28. It sits between two Section properties, not beside the
        ''' other low detail numbers.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(28)
            End Get
        End Property
        
        ''' <summary>
        ''' Section59 reads index 29. Indices 30 through 43 that follow are all read by
        ''' DetailSection properties.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section59() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(29)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection25 reads index 30, the start of the longest run: fourteen DetailSection
        ''' properties up to index 43.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection25() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(30)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection24 reads index 31, one index after DetailSection25, as the names count down
        ''' again.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection24() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(31)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection23 reads index 32, continuing the descending names 25, 24, 23 at indices 30
        ''' to 32.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection23() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(32)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection26 reads index 33. The descending pattern breaks here, so do not infer an
        ''' index from its neighbours.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection26() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(33)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection5 reads index 34.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(34)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection17 reads index 35. Section17 at index 19 is a different section despite the
        ''' shared number.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection17() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(35)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection18 reads index 36, directly after DetailSection17.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection18() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(36)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection29 reads index 37. Section29 reads index 12, so the shared number means
        ''' nothing about position.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection29() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(37)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection28 reads index 38. Names 29 and 28 descend while indices 37 and 38 ascend.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection28() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(38)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection19 reads index 39.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection19() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(39)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection20 reads index 40, directly after DetailSection19.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection20() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(40)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection27 reads index 41.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection27() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(41)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection31 reads index 42. Section31, the first property, reads index 0, which
        ''' shows how far apart same-numbered names can be.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection31() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(42)
            End Get
        End Property
        
        ''' <summary>
        ''' DetailSection21 reads index 43, the last of the detail properties. Of the 46 sections,
        ''' 33 are exposed under DetailSection names.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection21() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(43)
            End Get
        End Property
        
        ''' <summary>
        ''' Section4 reads index 44, the second-to-last section, while DetailSection4 reads index
        ''' 28.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(44)
            End Get
        End Property
        
        ''' <summary>
        ''' Section2 reads the final index. If the report file loses a section, this property is the
        ''' first to throw.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' This is the last section, at index 45, so the report holds 46 sections in all.
                Return Me.ReportDefinition.Sections(45)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This wrapper lets the Crystal Reports cache create GNR_RP_Short instances on request. Every
    ''' setter in it is empty, so the getters alone decide its behavior.
    ''' </summary>
    <System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
    Public Class CachedGNR_RP_Short
        Inherits System.ComponentModel.Component
        Implements CrystalDecisions.ReportSource.ICachedReport
        
        ''' <summary>
        ''' Component's base constructor leaves the wrapper without a site. Site is filled in only
        ''' when a container adds this component, and CreateReport passes that site on.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The property is Overridable, so a subclass can change what the cache sees by overriding
        ''' the getter. Assigning a value cannot, because the setter is empty.
        ''' </summary>
        Public Overridable Overloads Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
            Get
                ' The report is always cacheable; assignments to this property are ignored.
                Return true
            End Get
            Set
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other ICachedReport members here, this one is Overridable. A subclass that
        ''' needs shared logon details must override the getter.
        ''' </summary>
        Public Overridable Overloads Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
            Get
                ' Database logon details are not shared for this cached report. The setter
                ' discards assignments, so callers cannot turn sharing on through this property.
                Return false
            End Get
            Set
            End Set
        End Property
        
        ''' <summary>
        ''' The constant comes from CrystalDecisions.ReportSource. This wrapper sets no timeout of
        ''' its own, so the timeout follows whatever value the library defines.
        ''' </summary>
        Public Overridable Overloads Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
            Get
                ' The timeout is the library's default value; setting the property has no effect.
                Return CachedReportConstants.DEFAULT_TIMEOUT
            End Get
            Set
            End Set
        End Property
        
        ''' <summary>
        ''' The return type is ReportDocument, but the object is always a GNR_RP_Short. Callers may
        ''' cast it back to reach the section properties.
        ''' </summary>
        Public Overridable Overloads Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
            ' A new report is built on every call, and this wrapper keeps no reference to it.
            Dim rpt As GNR_RP_Short = New GNR_RP_Short()
            ' The report gets this component's site, so it joins the same container and
            ' design-time services as its wrapper. When the wrapper is not sited, the report gets
            ' Nothing as well.
            rpt.Site = Me.Site
            ' Site was copied once before returning. A later change to this wrapper's Site does
            ' not reach reports that were already created.
            Return rpt
        End Function
        
        ''' <summary>
        ''' Returning Nothing leaves the cache to build its own key. The request is never read, so
        ''' no request-specific value becomes part of the key.
        ''' </summary>
        Public Overridable Overloads Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
            ' The key starts as Nothing and is never assigned, so every call returns Nothing for
            ' any request, including a request that is itself Nothing.
            Dim key As String = nothing
            Return key
        End Function
    End Class
End Namespace
