' Wraps one embedded report definition as a typed report class that the reporting engine loads by
' resource name. The three overridden properties tell the base ReportClass where to find the
' definition, and each returns a fixed value while ignoring any assignment. Every other property
' is a read-only shortcut that returns one section of the loaded ReportDefinition by its position.
' Callers can then format or hide a section without searching the collection. Those shortcuts
' depend on the base class having loaded the definition named by the resource properties, and on
' the .rpt file keeping its sections in the same order.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Namespace GNB.Reports
''' <summary>
''' Adds no fields or state of its own and takes all loading, data binding and export behaviour from
''' ReportClass, so every accessor reads straight from the base class's ReportDefinition.
''' </summary>
Public Class GNB_RP_Short
	Inherits ReportClass
	
	''' <summary>
	''' Short name of the embedded .rpt; the setter discards values, so assigning another name at
	''' run time has no effect and the same definition is always used.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "GNB_RP_Short.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Returning True selects the base class's newer report generation path, and the empty setter
	''' keeps that choice fixed for every instance.
	''' </summary>
	Public Overrides Property NewGenerator() As Boolean
		Get
			Return true
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	Public Overrides Property FullResourceName() As String
		Get
			' Together, the prefix and file name form the manifest resource name the base class
			' looks up; it must match the embedded resource exactly, so renaming or moving the
			' .rpt means changing this string as well.
			Return "SyraNor.Quotes.BelveRa.GNB_RP_Short.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Both attributes keep the section accessors out of the designer's property grid and out of
	''' designer serialization; they change nothing at run time.
	''' </summary>
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section31() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Sections are addressed by zero-based position, not by name, and the digits in the
			' property name are not that position: Section31 returns the first section, index 0.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Index 1 is the second section; inserting or deleting a section in the .rpt shifts
			' every later index, so this accessor and all following ones would then return
			' different sections.
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section88() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Another case of the name and index differing: Section88 maps to Sections(2), the
			' third section in report order.
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Accessors named DetailSection and Section are interleaved in index order, so the
			' order follows the report layout, not the names.
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection11() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(5)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection16() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(6)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection17() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(7)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section10() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section10 sits at index 8, between two detail accessors, which shows that the name
			' prefix gives no hint of position.
			Return Me.ReportDefinition.Sections(8)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection14() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(9)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection2 is index 10 while DetailSection1 is index 23, so sorting these
			' properties by name does not give report order.
			Return Me.ReportDefinition.Sections(10)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(11)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection15() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(12)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection9() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(13)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection10() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(14)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection24() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(15)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection29() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(16)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Each Get only indexes into the collection, so no accessor ever creates, removes or
			' reorders a section.
			Return Me.ReportDefinition.Sections(17)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection30() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(18)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection31() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(19)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection32() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(20)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection33() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(21)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection34() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(22)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(23)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection35() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(24)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection36() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(25)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section30() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Nothing is cached in this class; each call reads ReportDefinition.Sections again and
			' reflects whatever definition is currently loaded.
			Return Me.ReportDefinition.Sections(26)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section80() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(27)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(28)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section59() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section59 is index 29; only the positions have to match the .rpt layout, so renaming
			' an accessor is harmless while reordering sections in the report is not.
			Return Me.ReportDefinition.Sections(29)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(30)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection13() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(31)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection28() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(32)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection18() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(33)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection26() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(34)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection27() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(35)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection19() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(36)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property DetailSection20() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(37)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(38)
		End Get
	End Property
	
	<Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' The highest index used is 39, so the embedded definition must hold at least 40
			' sections for every accessor to succeed; Section2 is the last section by position.
			Return Me.ReportDefinition.Sections(39)
		End Get
	End Property
	
End Class
End Namespace
