' Wraps one embedded Crystal Reports layout in a strongly typed ReportClass, so a caller can
' create it with New and reach its sections through named properties instead of raw positions. The
' three resource overrides tell the ReportClass base which embedded report file to load. Each
' section property then indexes into the loaded ReportDefinition.Sections collection at a fixed
' position. No state is held here beyond what the base class keeps, and each getter reads the
' definition again on every call. The section properties return the intended sections only while
' the report file keeps the count and order of sections that these positions assume.
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Namespace GNB.Reports
    ''' <summary>
    ''' Inherits loading, data-source binding, export and printing from ReportClass. It adds the
    ''' resource identity below and eighty read-only shortcuts, one for each position 0 through 79
    ''' of the section collection, with each position used exactly once.
    ''' </summary>
    Public Class GNB_SP_Long
        Inherits ReportClass

        ''' <summary>
        ''' Takes no arguments and runs only the implicit MyBase.New call, so no data, parameters or
        ''' logon are set up here. Anything the report needs before it is viewed or exported has to
        ''' be supplied by the caller through the base class members after construction.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Short resource name of the report file. The setter body is empty, so any assignment is
        ''' accepted and discarded, and the getter keeps returning the same constant.
        ''' </summary>
        Public Overrides Property ResourceName() As String
            Get
                ' Only the file name, with no namespace prefix. The namespace-qualified form is in
                ' FullResourceName below, and the two strings should name the same file.
                Return "GNB_SP_Long.rpt"
            End Get
            Set
            End Set
        End Property

        ''' <summary>
        ''' Constant flag that the ReportClass base reads as part of loading. The setter discards
        ''' whatever is assigned, so no caller can switch it off; only another override in a
        ''' subclass could change it.
        ''' </summary>
        Public Overrides Property NewGenerator() As Boolean
            Get
                Return True
            End Get
            Set
            End Set
        End Property

        ''' <summary>
        ''' Namespace-qualified name under which the report file is expected among the assembly's
        ''' embedded resources. As with the other two overrides, its setter ignores assignments.
        ''' </summary>
        Public Overrides Property FullResourceName() As String
            Get
                ' This literal has a prefix and the file name but no GNB.Reports segment, so it
                ' does not follow the class's own namespace. It must match the resource's manifest
                ' name, whatever namespace the class is declared in. If that manifest name
                ' changes, for example through a different root namespace, this string has to be
                ' updated by hand to match.
                Return "SyraNor.Quotes.BelveRa.GNB_SP_Long.rpt"
            End Get
            Set
            End Set
        End Property
        ''' <summary>
        ''' Browsable(False) keeps this property out of property grids. The Hidden serialization
        ''' setting stops a designer from writing its value into designer code, because the value
        ''' comes from the loaded definition at run time and is not a setting to store. The same
        ''' pair of attributes is on every section property below.
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Position 0 is whatever section the report file lists first. The number in the
                ' property name plays no part, so Section3 returns the first section, while
                ' Section1, just below, returns the second.
                Return Me.ReportDefinition.Sections(0)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Positions are fixed literals, so inserting one section at the front of the
                ' report file shifts everything by one. This property would then return the
                ' section that Section3 used to return, and every later property would move the
                ' same way, with nothing here to flag it.
                Return Me.ReportDefinition.Sections(1)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' The name suggests a page header, but the code only asks for position 2. If the
                ' kind of section matters to a caller, it should be read from the returned Section
                ' object, not inferred from this property's name.
                Return Me.ReportDefinition.Sections(2)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Returns position 3 with no caching. Every read indexes ReportDefinition.Sections
                ' again, so a caller that needs the section several times can keep the result in a
                ' local variable instead of repeating the lookup.
                Return Me.ReportDefinition.Sections(3)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection14() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Position 4 under the name DetailSection14. The numeric suffixes are independent
                ' of position: 14 here, 11 and 10 at positions 7 and 8. Sorting these properties
                ' by name therefore does not give report order; to walk sections in order, iterate
                ' ReportDefinition.Sections by index instead.
                Return Me.ReportDefinition.Sections(4)
            End Get
        End Property
        ''' <summary>
        ''' ReadOnly stops callers from replacing the section but not from changing it. Formatting
        ''' can still be adjusted through the returned object, such as its SectionFormat suppression
        ''' setting, and that change applies to this report instance.
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(5)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section11() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(6)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection11() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Nothing ties this property to a section name inside the report file; only the
                ' integer position is used. Renaming a section in the report leaves this property
                ' returning the same section, while reordering sections changes which one it
                ' returns.
                Return Me.ReportDefinition.Sections(7)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection10() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(8)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection65() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Reading any of these properties requires that the base class has a report
                ' definition available. The getters add no check of their own before indexing, so
                ' they depend entirely on the base class having loaded the resource named above.
                Return Me.ReportDefinition.Sections(9)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection66() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(10)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section32() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Position 11 is the twelfth section, because the collection is zero-based. Every
                ' index literal here is one less than the section's place when counted from one in
                ' the report file.
                Return Me.ReportDefinition.Sections(11)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection12() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' The name number happens to equal the position here (12 at 12). Treat that as
                ' chance, since the neighbours at positions 11 and 13 are Section32 and
                ' DetailSection42.
                Return Me.ReportDefinition.Sections(12)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection42() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(13)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection67() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(14)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection68() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(15)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(16)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection69() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(17)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection71() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(18)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection70() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(19)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection72() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(20)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection73() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(21)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section23() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(22)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' To expose a new section added to the report file, its property must use the
                ' section's actual zero-based position. A section appended at the end of the file
                ' takes index 80. A section inserted between the ones at positions 22 and 23
                ' requires raising every literal from 23 upward by one.
                Return Me.ReportDefinition.Sections(23)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(24)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(25)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section35() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(26)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection48() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(27)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection43() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(28)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection74() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(29)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection75() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(30)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection49() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(31)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section122() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Suffixes run well past the property count: 122 here, with only 80 properties. A
                ' suffix is therefore neither a count of sections nor a position, and it says
                ' nothing about how many sections the report holds.
                Return Me.ReportDefinition.Sections(32)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection30() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(33)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection31() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(34)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection39() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(35)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section50() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(36)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section79() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(37)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section30() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(38)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section80() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Section80 sits at position 39, not 80. A caller who took the suffix as a
                ' position would be looking past index 79, beyond every section this class
                ' exposes.
                Return Me.ReportDefinition.Sections(39)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section41() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Removing one section from the report file breaks the mapping from that point on.
                ' If the section at position 40 were deleted, this property would return what
                ' Section81 returns now, each later property would shift down one, and Section2 at
                ' 79 would point past the end.
                Return Me.ReportDefinition.Sections(40)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section81() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(41)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection13() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(42)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section82() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(43)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section43() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(44)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section20() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(45)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section83() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(46)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Each literal from 0 to 79 appears exactly once. Copying a property and
                ' forgetting to change its index would make two names return the same section and
                ' leave some position with no property at all.
                Return Me.ReportDefinition.Sections(47)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section45() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(48)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(49)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(50)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' DetailSection1 is at position 51, far from the start. A name ending in 1 does
                ' not mark the first detail section in layout order.
                Return Me.ReportDefinition.Sections(51)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection29() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(52)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(53)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection64() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(54)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection19() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(55)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(56)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection9() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(57)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section88() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' The returned Engine.Section also exposes the section's report objects, not only
                ' its formatting. Changes to individual fields can therefore start from a property
                ' like this one instead of searching the whole definition.
                Return Me.ReportDefinition.Sections(58)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section91() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(59)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section92() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(60)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section93() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(61)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section60() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(62)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection44() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(63)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection45() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(64)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection47() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(65)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection51() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(66)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section99() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(67)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section100() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(68)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection38() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(69)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection21() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(70)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection53() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(71)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection24() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(72)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection26() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(73)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection32() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(74)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection33() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(75)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DetailSection27() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(76)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section12() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Section12 at 77, Section4 at 78 and Section2 at 79 close the list. Their small
                ' suffixes say nothing about their place, which is the last three positions of the
                ' collection.
                Return Me.ReportDefinition.Sections(77)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(78)
            End Get
        End Property
        <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Position 79 is the highest index used, so the report file must hold at least 80
                ' sections for every property to resolve. With a 79-section file, positions 0 to
                ' 78 still work and only this property cannot return a section. With more than 80
                ' sections, the extra ones are reachable only through ReportDefinition.Sections.
                Return Me.ReportDefinition.Sections(79)
            End Get
        End Property
    End Class
End Namespace
