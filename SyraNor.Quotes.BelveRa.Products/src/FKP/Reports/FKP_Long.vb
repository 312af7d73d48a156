Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Namespace FKP.Reports
''' <summary>
''' Strongly typed wrapper over the embedded FKP_Long.rpt. Every section and parameter property
''' below fetches its object by position. Reordering sections or parameters in the report designer
''' changes what each property returns, without any compile error.
''' </summary>
Public Class FKP_Long
    Inherits ReportClass

    ''' <summary>
    ''' The constructor adds no setup of its own. The report content is loaded by the ReportClass
    ''' base from the embedded file named by the resource-name properties below, so nothing about
    ''' the report is passed in here.
    ''' </summary>
    Public Sub New()
        ' Calls the ReportClass constructor explicitly. Every section and parameter property in
        ' this class reads from the ReportDefinition and DataDefinition objects that the base
        ' class exposes, and none of those properties sets anything up for itself.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns only the bare file name, while FullResourceName returns the same file name with a
    ''' namespace-style prefix. Both strings end in FKP_Long.rpt. If the embedded file is renamed,
    ''' both literals must change together, or the two properties will name different files.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Setter below discards the value, so this name stays fixed no matter what callers
            ' assign.
            Return "FKP_Long.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Holds no state. The getter returns a literal, so a read before or after any assignment gives
    ''' True. No code in this class branches on the value, so whatever it controls happens inside
    ''' the ReportClass base.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Fixed at True. Assignments are discarded, as with the two resource-name properties.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>Gets the specific resource name of the report.</summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' The embedded .rpt is looked up by this exact name. It does not follow this class's
            ' namespace (it lacks the Products.FKP.Reports part), so it must track the path where
            ' the file is embedded, not where this class lives.
            Return "SyraNor.Quotes.BelveRa.FKP_Long.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region " Report Sections "

    ''' <summary>
    ''' Browsable(False) keeps these properties out of the property grid. Hidden stops the designer
    ''' from writing them into generated code. Both fit because each value is read live from
    ''' ReportDefinition and has nothing to persist.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section12() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Property names do not follow position: Section12 is index 0 and Section1 is index 1.
            ' Go by the index when matching a property to a section in the designer.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    ''' <summary>
    ''' Every section property has this same shape, and no field caches the result. Each read goes
    ''' back to ReportDefinition.Sections and returns whatever object sits at that position at that
    ''' moment.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 1 is the second section. The properties run in strict index order from 0 to
            ' 59, so a property's index equals the number of section properties declared above it.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' This is the only name among the non-detail sections that states what kind of section it is.
    ''' Every other non-detail property carries a bare number, so the kind of those sections cannot
    ''' be read from this code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 2 is the page header only while the report keeps its current section order.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' Worked count: Section12, Section1 and PageHeaderSection1 are declared above it, which makes
    ''' three properties, so Section17 reads index 3. The suffixes 12, 1 and 17 of the first
    ''' properties follow no order that matches 0, 1 and 3.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section17() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    ''' <summary>
    ''' Section19 at index 4 and Section20 at index 5 have consecutive suffixes. Other neighbours,
    ''' such as Section17 and Section18, are split apart by detail sections, so a nearby suffix does
    ''' not imply a nearby index.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section19() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section20() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 5 is the last section before the first detail section at index 6.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Detail sections sit between group and other sections throughout the list, for
            ' example DetailSection11 at 6 and DetailSection10 at 7. A numeric suffix says nothing
            ' about order.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection10 reads index 7, directly after DetailSection11 at 6, so these two
            ' detail suffixes count downward across neighbouring indices.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    ''' <summary>
    ''' Section18 at index 8 separates two detail sections: DetailSection10 at 7 comes before it and
    ''' DetailSection1 at 9 comes after it.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section18() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection1 is at index 9, not 1. A detail name's suffix is no guide to its
            ' position either.
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    ''' <summary>
    ''' Section5, Section9 and Section11 fill indices 10, 11 and 12, three non-detail sections in a
    ''' row ahead of DetailSection9 at 13.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 13 is the only detail section between index 10 and the long non-detail run
            ' that starts at 14.
            Return Me.ReportDefinition.Sections(13)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section31() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' This is the first of seven non-detail sections in a row, Section31 through Section35
            ' at indices 14 to 20. Within that run the suffixes jump from 31 to 15, then up to 33
            ' and 34, and back down to 22.
            Return Me.ReportDefinition.Sections(14)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section15() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(15)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section33() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(16)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section34() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(17)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section22() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section22 and Section23 at 18 and 19 sit inside the run that starts at 14, between
            ' Section34 and Section35.
            Return Me.ReportDefinition.Sections(18)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section23() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(19)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section35() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(20)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection2 at index 21 is a single detail section between Section35 at 20 and
            ' Section36 at 22.
            Return Me.ReportDefinition.Sections(21)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section36() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(22)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section37() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(23)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section3 is at index 24, with DetailSection4 right after it at 25, and Section10
            ' then comes back to a non-detail name at 26.
            Return Me.ReportDefinition.Sections(24)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(25)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(26)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section25() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section25 reads index 27 and Section24 reads index 28, another pair whose suffixes
            ' run backwards while the indices run forwards.
            Return Me.ReportDefinition.Sections(27)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section24() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(28)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection16() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection16, DetailSection18 and DetailSection17 take indices 29, 30 and 31.
            ' These are three detail sections in a row, with the middle two suffixes swapped
            ' relative to index order.
            Return Me.ReportDefinition.Sections(29)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection18() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(30)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection17() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(31)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section40() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section40 and Section41 at 32 and 33 come directly after the detail run that ends at
            ' 31.
            Return Me.ReportDefinition.Sections(32)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section41() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(33)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section27() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(34)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section26() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(35)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section6 reads index 36, placed between Section26 at 35 and Section29 at 37.
            Return Me.ReportDefinition.Sections(36)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section29() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(37)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section28() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(38)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section43() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section43 and Section44 at 39 and 40 close a non-detail stretch that begins at 32.
            ' Index 41 starts the next detail run.
            Return Me.ReportDefinition.Sections(39)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section44() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(40)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection3, DetailSection6 and DetailSection5 read indices 41, 42 and 43.
            Return Me.ReportDefinition.Sections(41)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(42)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(43)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section46() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section46, Section47 and Section48 fill 44, 45 and 46 in the same relative order as
            ' their suffixes, a run where name order and index order agree.
            Return Me.ReportDefinition.Sections(44)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section47() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(45)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section48() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(46)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection12() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection12 and DetailSection13 take 47 and 48 in ascending suffix order. This
            ' agreement holds only for these two detail sections.
            Return Me.ReportDefinition.Sections(47)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection13() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(48)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section49() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The suffix equals the index here: Section49 reads Sections(49), Section50 reads 50
            ' and Section51 reads 51. The match holds only for these three, so the index in the
            ' getter is what decides.
            Return Me.ReportDefinition.Sections(49)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section50() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(50)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section51() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(51)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection14() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection14 and DetailSection15 at 52 and 53 are followed by Section52 at 54, so
            ' the suffix of a neighbouring non-detail section is two lower than its index.
            Return Me.ReportDefinition.Sections(52)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection15() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(53)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section52() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(54)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection8 at 55 comes before DetailSection7 at 56, the last detail sections in
            ' the list.
            Return Me.ReportDefinition.Sections(55)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(56)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section62() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section62 carries the highest suffix of any section property, yet it reads index 57,
            ' two short of the final index.
            Return Me.ReportDefinition.Sections(57)
        End Get
    End Property

    ''' <summary>
    ''' Section4 is index 58 and Section2 is index 59, so the lowest-numbered names close the list.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 58 is the second-to-last section.
            Return Me.ReportDefinition.Sections(58)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Last index is 59, so the report must hold at least 60 sections. If sections are
            ' removed, the higher indices no longer reach a section, and any code that reads those
            ' properties fails.
            Return Me.ReportDefinition.Sections(59)
        End Get
    End Property

#End Region

#Region " Parameter Fields "

    ''' <summary>
    ''' Parameters are also fetched by position, 0 to 3. Each property name repeats the parameter's
    ''' name, but that name plays no part in the lookup. If the designer reorders the parameters, a
    ''' value meant for growth rate 1 lands on another rate.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_Fund_Values___01_Pm_FlexFRPPensionPlan_ttxGrowthRate1() As CrystalDecisions.Shared.IParameterField
        Get
            ' Returns the parameter field object, not its current value.
            ' DataDefinition.ParameterFields is a separate collection from
            ' ReportDefinition.Sections, so changing the section order leaves these four indices
            ' unaffected, and changing the parameter order leaves the section indices unaffected.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_Fund_Values___01_Pm_FlexFRPPensionPlan_ttxGrowthRate2() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 1 holds growth rate 2. For all four parameter properties, the trailing digit
            ' in the name is one more than the index, mapping 1 to 0, 2 to 1, 3 to 2 and 4 to 3, a
            ' rule that the section properties do not follow.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_Fund_Values___01_Pm_FlexFRPPensionPlan_ttxGrowthRate3() As CrystalDecisions.Shared.IParameterField
        Get
            ' Growth rate 3 reads index 2. Inserting a parameter before it in the report would
            ' move rate 3 to index 3 while this property went on returning whatever sits at 2.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    ''' <summary>
    ''' This is the last parameter property. The report may hold parameters past index 3, but none
    ''' is exposed here, so any such parameter is reachable only through
    ''' DataDefinition.ParameterFields directly.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_Fund_Values___01_Pm_FlexFRPPensionPlan_ttxGrowthRate4() As CrystalDecisions.Shared.IParameterField
        Get
            ' Fourth and last parameter at index 3. Adding a parameter ahead of it in the report
            ' shifts this index.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
#End Region


End Class
End Namespace
