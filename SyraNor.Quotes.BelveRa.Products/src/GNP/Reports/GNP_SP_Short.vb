' Exposes one embedded Crystal Reports layout as a typed ReportClass. The resource-name properties
' tell the base class which .rpt to load. A long run of read-only properties hands out that
' report's sections by position, from index 0 through 36. Each name and flag property has a fixed
' getter and a setter that drops its value, so assigning to them changes nothing. The section
' properties hold no state of their own and read ReportDefinition on every call.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Namespace GNP.Reports

''' <summary>
''' Loading, data binding and export come from the Crystal Reports ReportClass base. This class
''' supplies only the resource names, one flag and the section accessors.
''' </summary>
Public Class GNP_SP_Short
	Inherits ReportClass
	''' <summary>
	''' The bare file name, without any namespace. It names the same .rpt as FullResourceName, so
	''' renaming the report file means changing both strings together.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "GNP_SP_Short.rpt"
		End Get
		Set(ByVal value As String)
		End Set
	End Property
	''' <summary>
	''' The getter always returns True and the setter ignores its argument, so code that assigns
	''' False still reads back True.
	''' </summary>
	Public Overrides Property NewGenerator() As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
		End Set
	End Property
	''' <summary>
	''' This name is prefixed with the root namespace SyraNor.Quotes.BelveRa, not the class
	''' namespace, so it has to match the name the .rpt is embedded under in the assembly. Moving
	''' the file or changing the root namespace means updating it together with ResourceName.
	''' </summary>
	Public Overrides Property FullResourceName() As String
		Get
			Return "SyraNor.Quotes.BelveRa.GNP_SP_Short.rpt"
		End Get
		Set(ByVal value As String)
		End Set
	End Property

	''' <summary>
	''' These two attributes, repeated on every accessor, keep the sections out of the designer's
	''' property grid and out of designer-generated code. The sections are therefore reached only
	''' through code at run time.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section60() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Each accessor maps a fixed index into ReportDefinition.Sections, and the number in
			' its name does not follow that order: Section60 is index 0 and Section1 is index 1.
			' The indexes must match the section order stored in the .rpt. Inserting, deleting or
			' moving a section there shifts what every later property returns, without any error
			' here.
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
	Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection1 is index 2 and DetailSection4 is index 3. Look a section up by the
			' index in its getter, not by the digit in its name.
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection8 is index 5, one past DetailSection7 at 4. This is one of the few
			' places where neighbouring names also sit at neighbouring indexes.
			Return Me.ReportDefinition.Sections(5)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection18() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(6)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection17() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(7)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section11() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section11 sits at index 8, between detail sections. Plain and detail names are
			' interleaved in report order rather than grouped by kind.
			Return Me.ReportDefinition.Sections(8)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection31() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(9)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section32() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section32 is index 10 and DetailSection32 is index 17. They are separate sections
			' even though they share a number.
			Return Me.ReportDefinition.Sections(10)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(11)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection5 is index 12, while Section5 further down is index 21. A matching
			' digit does not tie two properties to the same section.
			Return Me.ReportDefinition.Sections(12)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section59() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(13)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection28() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(14)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' No caching happens here. Each get reads ReportDefinition.Sections again, so the
			' caller always sees the section currently at that position.
			Return Me.ReportDefinition.Sections(15)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection20() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(16)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection32() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(17)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection14() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(18)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection23() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection23 is index 19 and DetailSection24 is index 20. Adjacent numbers happen
			' to line up here, but most pairs do not.
			Return Me.ReportDefinition.Sections(19)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection24() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(20)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(21)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection12() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(22)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection9() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection9 is index 23, which comes after DetailSection12 at 22. Sorting these
			' properties by name would put them out of report order.
			Return Me.ReportDefinition.Sections(23)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection13() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(24)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection11() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(25)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection26() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(26)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(27)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection19() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(28)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection10() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(29)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section93() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section93 and Section94 sit side by side at indexes 30 and 31.
			Return Me.ReportDefinition.Sections(30)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section94() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(31)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection27() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(32)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection16() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(33)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection15() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection15 is index 34 and comes after DetailSection16 at 33, so the detail
			' numbers run backwards at this point.
			Return Me.ReportDefinition.Sections(34)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section4 is index 35, next to last, and has no link to DetailSection4 at index 3.
			Return Me.ReportDefinition.Sections(35)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section2 reads index 36, the highest index used, so the accessors cover 37 sections
			' in all. If the loaded .rpt holds fewer sections, this is the first accessor to reach
			' past the end of the collection.
			Return Me.ReportDefinition.Sections(36)
		End Get
	End Property

End Class
End Namespace
