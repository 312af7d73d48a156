' Exposes one Crystal Reports layout, embedded in the assembly as FKP_Short.rpt, as a typed
' ReportClass that callers can use like any report document. The resource name properties tell the
' base class where to find the layout, and their setters drop any assignment so that location
' stays fixed. Twenty-six read-only properties then return the sections of ReportDefinition by
' position, from index 0 through 25. These accessors keep no state of their own and read
' ReportDefinition on every call, so they depend on the section order of the embedded layout
' matching the indices written here.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Namespace FKP.Reports
Public Class FKP_Short
    Inherits ReportClass

    ''' <summary>
    ''' Takes no arguments and adds nothing to base construction. Finding and loading the layout is
    ''' left to ReportClass, which uses the resource name properties below.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Short file name of the embedded layout. The getter always returns the same constant, so
    ''' assigning a value has no effect and the report cannot be pointed at another file.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "FKP_Short.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fully qualified manifest name that must match exactly how the .rpt is embedded in the
    ''' assembly. It does not follow the FKP.Reports namespace declared in this file, so renaming
    ''' the resource or changing the root namespace requires changing this string too.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SyraNor.Quotes.BelveRa.FKP_Short.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) hides each section accessor from property grids, and
    ''' DesignerSerializationVisibility.Hidden keeps its value out of serialized designer code. The
    ''' same pair is applied to every accessor below.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section12() As Section
        Get
            ' Index 0 is the first section in the layout's own order. Accessor names carry no
            ' information about position, and each index must exist in the loaded definition.
            Return ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section19() As Section
        Get
            Return ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection2() As Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection3() As Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection4() As Section
        Get
            Return ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section20() As Section
        Get
            ' Position 6 lies between DetailSection4 at 5 and DetailSection14 at 7. This shows
            ' that numbers in the names are not sorted to match the layout order.
            Return ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection14() As Section
        Get
            Return ReportDefinition.Sections(7)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection20() As Section
        Get
            ' DetailSection20 is at index 8, ahead of DetailSection19 at 9. Swapping these two in
            ' the layout would silently swap what the two properties return.
            Return ReportDefinition.Sections(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection19() As Section
        Get
            Return ReportDefinition.Sections(9)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection5() As Section
        Get
            Return ReportDefinition.Sections(10)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection6() As Section
        Get
            Return ReportDefinition.Sections(11)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection7() As Section
        Get
            Return ReportDefinition.Sections(12)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection8() As Section
        Get
            Return ReportDefinition.Sections(13)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection9() As Section
        Get
            Return ReportDefinition.Sections(14)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection10() As Section
        Get
            Return ReportDefinition.Sections(15)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection11() As Section
        Get
            Return ReportDefinition.Sections(16)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection12() As Section
        Get
            Return ReportDefinition.Sections(17)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection13() As Section
        Get
            Return ReportDefinition.Sections(18)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection15() As Section
        Get
            Return ReportDefinition.Sections(19)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection16() As Section
        Get
            Return ReportDefinition.Sections(20)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection17() As Section
        Get
            Return ReportDefinition.Sections(21)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As Section
        Get
            ' DetailSection1 comes at index 22 rather than near the start, so code that picks a
            ' detail section by the number in its name would get the wrong one.
            Return ReportDefinition.Sections(22)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection18() As Section
        Get
            Return ReportDefinition.Sections(23)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            ' Index 24 is the next-to-last section; inserting a section anywhere earlier in the
            ' layout shifts this and every later index by one.
            Return ReportDefinition.Sections(24)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            ' Index 25 is the last of the 26 positions covered here. A layout with fewer sections
            ' leaves this accessor without a matching section.
            Return ReportDefinition.Sections(25)
        End Get
    End Property

End Class
End Namespace
