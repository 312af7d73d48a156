Imports System.ComponentModel

Namespace GNB.Reports
''' <summary>
''' Typed view over the embedded quote layout. The class keeps no state of its own, and every
''' section property reads the report definition again on each call. A change made through a
''' property, such as suppressing a section, therefore acts on the report this instance has loaded.
''' The property list has to stay in step with the layout: 122 properties cover positions 0 through
''' 121 with no gaps and no repeats.
''' </summary>
Public Class GNB_PUP
	Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

	''' <summary>
	''' Adds nothing to the base constructor; which layout is used comes from the resource-name
	''' properties below.
	''' </summary>
	Public Sub New()
		' Visual Basic requires MyBase.New to be the first statement of a constructor, so any
		' setup added here has to come after this call.
		MyBase.New()
	End Sub

	''' <summary>
	''' Declared Overrides, unlike the section properties, so code that holds this report through a
	''' base-class reference still reads this fixed file name rather than a base value.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			' Bare file name of the embedded layout; it has to match the file part of
			' FullResourceName. The setter discards any value, so the report cannot be pointed at
			' another layout by assigning this property.
			Return "GNB_PUP.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Because this overrides the base member, the fixed True is seen whether the report is reached
	''' through this class or through a base-class reference, and assigning False through either
	''' leaves it unchanged.
	''' </summary>
	Public Overloads Overrides Property NewGenerator() As Boolean
		Get
			' Fixed at True whatever a caller assigns; the setter is a no-op, like the two
			' resource-name setters.
			Return True
		End Get
		Set
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Overrides rather than Shadows, so a base-class reference also gets this fixed manifest name,
	''' and assigning through either type leaves it as it is.
	''' </summary>
	Public Overloads Overrides Property FullResourceName() As String
		Get
			' Must match, character for character, the manifest name under which the layout file
			' is embedded in the assembly. The prefix is not this class's namespace, so moving the
			' class needs no change here. Renaming the embedded file or changing the resource
			' prefix does need one, and this value must change together with ResourceName.
			Return "SyraNor.Quotes.BelveRa.GNB_PUP.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Hidden from property grids and never written out by designer serialization, because the
	''' section comes from the loaded layout rather than being stored on the class. Shadows hides
	''' any same-named base member instead of overriding it, so a call made through a base-class
	''' reference does not reach these properties. The same attributes and modifier sit on every
	''' section property below.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Positions are zero-based and follow the order of sections inside the embedded
			' layout, not the number in the property name. Section3 reads position 0, Section1
			' position 1 and Section5 position 2. Reordering, adding or removing a section in the
			' layout shifts every later position. Each property past that point then returns a
			' different section without any error, or fails once its position runs past the last
			' section.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property

	''' <summary>
	''' Section1 reads position 1, which makes it the only property in the class whose name number
	''' matches the position it reads.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property

	''' <summary>
	''' Name number 5 but position 2. A caller who indexed Sections(5) by the name would get what
	''' DetailSection65 returns instead.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property

	''' <summary>
	''' Sections(33) is what DetailSection87 returns, so the name 33 leads to a different section if
	''' it is used as an index.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection33() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' First property with the DetailSection prefix, reading position 3. Its name numbers
			' jump around as well (33, 65, 67, 66, 69 for positions 3, 5, 6, 7, 8). Find a section
			' by position, not by the number in its name.
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	''' <summary>
	''' Position 4 is the only Section-prefixed entry between positions 3 and 35. It splits
	''' DetailSection33 from the run of DetailSection properties that follows.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property

	''' <summary>
	''' DetailSection65 opens an unbroken run of DetailSection properties that ends with
	''' DetailSection93 at position 35, thirty-one positions in all.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection65() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(5)
		End Get
	End Property

	''' <summary>
	''' DetailSection67 reads position 6 and DetailSection66 reads 7, so within this pair the names
	''' run backwards against the positions.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection67() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(6)
		End Get
	End Property

	''' <summary>
	''' Sections(66) would give what Section20 returns, since Section20 reads position 66.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection66() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(7)
		End Get
	End Property

	''' <summary>
	''' DetailSection69 reads position 8, while Sections(69) is the position read by DetailSection2.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection69() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(8)
		End Get
	End Property

	''' <summary>
	''' The name number 32 falls between neighbours named 69 and 68, so sorting these properties by
	''' name says nothing about where their sections sit.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection32() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(9)
		End Get
	End Property

	''' <summary>
	''' As a worked case, inserting one section at position 10 in the layout would make
	''' DetailSection68 return the new section and DetailSection71 return what DetailSection68
	''' returns today. Every later property would move by one in the same way.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection68() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(10)
		End Get
	End Property

	''' <summary>
	''' DetailSection71, 72 and 73 read the consecutive positions 11, 12 and 13, and DetailSection70
	''' follows at 14, so the numeric order breaks right after this short rising run.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection71() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(11)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection72() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(12)
		End Get
	End Property

	''' <summary>
	''' Removing the section at position 12 would leave DetailSection72 returning what this property
	''' returns now, and this property returning what DetailSection70 returns now.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection73() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(13)
		End Get
	End Property

	''' <summary>
	''' The names 70 to 73 cover positions 11 to 14, but not in name order: DetailSection70 comes
	''' last, at 14.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection70() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(14)
		End Get
	End Property

	''' <summary>
	''' DetailSection76 reads position 15 and DetailSection75 reads 16, another pair whose names run
	''' against their positions.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection76() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(15)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection75() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(16)
		End Get
	End Property

	''' <summary>
	''' DetailSection8 reads position 17, while Sections(8) is the position of DetailSection69.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(17)
		End Get
	End Property

	''' <summary>
	''' Sections(27) is read by DetailSection84, so the name 27 does not help locate this section.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection27() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(18)
		End Get
	End Property

	''' <summary>
	''' DetailSection79 and Section79 carry the same number but read positions 19 and 59. Only the
	''' prefix keeps them apart, and Visual Basic would reject a second property with the same name
	''' in this class.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection79() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(19)
		End Get
	End Property

	''' <summary>
	''' Likewise DetailSection80 reads position 20 while Section80 reads 61.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection80() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(20)
		End Get
	End Property

	''' <summary>
	''' DetailSection78 at 21 and DetailSection77 at 22 run backwards by name, as do DetailSection82
	''' and DetailSection81 at 23 and 24.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection78() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(21)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection77() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(22)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection82() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(23)
		End Get
	End Property

	''' <summary>
	''' DetailSection81 reads 24, whereas Section81, with the same number, reads position 63.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection81() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(24)
		End Get
	End Property

	''' <summary>
	''' DetailSection83 at 25 and Section83 at 67 are another same-number pair that the prefix alone
	''' distinguishes.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection83() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(25)
		End Get
	End Property

	''' <summary>
	''' DetailSection85 at 26 is followed by DetailSection84 at 27, and DetailSection86 at 28 then
	''' resumes the rising names.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection85() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(26)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection84() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(27)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection86() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(28)
		End Get
	End Property

	''' <summary>
	''' DetailSection89 reads 29 and DetailSection88 reads 30. Section89, with the same number as
	''' the first, reads position 85.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection89() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(29)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection88() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(30)
		End Get
	End Property

	''' <summary>
	''' DetailSection24 and DetailSection26 read the adjacent positions 31 and 32, although no
	''' property sits between them. DetailSection25 reads position 114 instead.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection24() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(31)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection26() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(32)
		End Get
	End Property

	''' <summary>
	''' DetailSection87 reads position 33 while Section87 reads 82, and Sections(87) itself is the
	''' position of Section92.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection87() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(33)
		End Get
	End Property

	''' <summary>
	''' DetailSection90 at 34 is the second-to-last entry of the detail run that began at position
	''' 5.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection90() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(34)
		End Get
	End Property

	''' <summary>
	''' DetailSection93 at 35 closes that run of detail positions. Section93, with the same number,
	''' reads position 88.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection93() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(35)
		End Get
	End Property

	''' <summary>
	''' DetailSection23, which shares this property's number, reads position 113, near the other end
	''' of the list.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section23() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section23 sits at position 36, between runs of detail sections. The two name
			' prefixes interleave throughout the list, so neither prefix marks a contiguous block
			' of positions.
			Return Me.ReportDefinition.Sections(36)
		End Get
	End Property

	''' <summary>
	''' DetailSection4 reads 37 and Section4 reads 120, so the same number points to sections far
	''' apart in the layout.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(37)
		End Get
	End Property

	''' <summary>
	''' Section7 and Section9 read the adjacent positions 38 and 39. Their same-numbered
	''' DetailSection7 and DetailSection9 read 107 and 70.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(38)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(39)
		End Get
	End Property

	''' <summary>
	''' As a worked case, inserting a section at position 40 would make Section35 return the new
	''' section and DetailSection43 return what Section35 returns now. Section2 would then return
	''' what Section4 returns today, and the last section would have no property at all.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section35() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(40)
		End Get
	End Property

	''' <summary>
	''' DetailSection43 at position 41 and Section43 at 65 share a number but not a place.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection43() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(41)
		End Get
	End Property

	''' <summary>
	''' Section36 at 42 sits between two DetailSection entries, so the prefixes alternate over
	''' positions 40 to 43.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section36() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(42)
		End Get
	End Property

	''' <summary>
	''' DetailSection5 reads position 43, while Section5 reads position 2 and Sections(5) belongs to
	''' DetailSection65.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(43)
		End Get
	End Property

	''' <summary>
	''' DetailSection42 at 44 comes before DetailSection41 at 45, one more pair whose names run
	''' against the positions.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection42() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(44)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection41() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(45)
		End Get
	End Property

	''' <summary>
	''' DetailSection91 at 46 is followed by 94, 95 and 96, which rise one by one over positions 47
	''' to 49.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection91() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(46)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection94() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(47)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection95() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(48)
		End Get
	End Property

	''' <summary>
	''' DetailSection96 at 49 carries the highest name number among the DetailSection properties,
	''' yet it sits well before the middle of the list.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection96() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(49)
		End Get
	End Property

	''' <summary>
	''' Section37 and Section38 read the adjacent positions 50 and 51, while DetailSection37 and
	''' DetailSection38 read 104 and 108.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section37() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(50)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section38() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(51)
		End Get
	End Property

	''' <summary>
	''' DetailSection56 at 52 is the single DetailSection entry between Section38 and Section40.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection56() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(52)
		End Get
	End Property

	''' <summary>
	''' Section40 reads 53, while DetailSection40, with the same number, reads position 98.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section40() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(53)
		End Get
	End Property

	''' <summary>
	''' Section1, with the same number, reads position 1, fifty-three places earlier.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection1 reads position 54, one more example that the name number and the
			' position are unrelated.
			Return Me.ReportDefinition.Sections(54)
		End Get
	End Property

	''' <summary>
	''' DetailSection29 reads position 55, and Sections(29) is what DetailSection89 returns.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection29() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(55)
		End Get
	End Property

	''' <summary>
	''' DetailSection55 reads 56 while Sections(55) is DetailSection29's, so a name that differs
	''' from its position by one still does not line up with it.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection55() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(56)
		End Get
	End Property

	''' <summary>
	''' Section49 opens the longest run of Section-prefixed properties, eleven positions from 57 to
	''' 67. Across the class there are 35 Section-prefixed and 87 DetailSection-prefixed properties.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section49() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(57)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section50() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(58)
		End Get
	End Property

	''' <summary>
	''' Section79, Section80 and Section81 read positions 59, 61 and 63, with Section30 and
	''' Section41 placed between them at 60 and 62.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section79() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(59)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section30() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(60)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section80() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(61)
		End Get
	End Property

	''' <summary>
	''' Section41 at 62 shares its number with DetailSection41 at position 45.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section41() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(62)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section81() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(63)
		End Get
	End Property

	''' <summary>
	''' Section26 at 64 and DetailSection26 at 32 are another same-number pair.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section26() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(64)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section43() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(65)
		End Get
	End Property

	''' <summary>
	''' Section20 reads 66, while DetailSection20, with the same number, reads 105.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section20() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(66)
		End Get
	End Property

	''' <summary>
	''' Section83 at 67 closes the run of Section-prefixed properties that began at 57.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section83() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(67)
		End Get
	End Property

	''' <summary>
	''' DetailSection6 at 68 opens a run of fourteen DetailSection properties that ends with
	''' DetailSection57 at position 81.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(68)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(69)
		End Get
	End Property

	''' <summary>
	''' DetailSection9 reads 70, while Section9 reads 39.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection9() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(70)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(71)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection11() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(72)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection10() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(73)
		End Get
	End Property

	''' <summary>
	''' DetailSection12 through DetailSection18 read positions 74 to 80. That is the longest stretch
	''' in the class where each next position carries the next name number.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection12() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(74)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection13() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(75)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection14() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(76)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection15() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(77)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection16() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(78)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection17() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(79)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection18() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(80)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection57() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Positions 69 to 80 happen to carry rising name numbers (2, 9, 3, 11, 10, 12 and then
			' 13 to 18), but the order is not strictly numeric. Do not rely on it when inserting a
			' section.
			Return Me.ReportDefinition.Sections(81)
		End Get
	End Property

	''' <summary>
	''' Section87 at 82 is a single Section entry between DetailSection57 and DetailSection31.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section87() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(82)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection31() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(83)
		End Get
	End Property

	''' <summary>
	''' DetailSection19 at 84 follows DetailSection31, although DetailSection18 sits four places
	''' earlier, at 80.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection19() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(84)
		End Get
	End Property

	''' <summary>
	''' Section89, Section91, Section92, Section93 and Section59 read positions 85 to 89, a run of
	''' five Section-prefixed properties.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section89() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(85)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section91() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(86)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section92() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(87)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section93() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(88)
		End Get
	End Property

	''' <summary>
	''' Section59 ends that run at 89, while Sections(59) is the position of Section79.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section59() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(89)
		End Get
	End Property

	''' <summary>
	''' DetailSection58 at 90 opens a run of eleven DetailSection properties that ends with
	''' DetailSection49 at 100.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection58() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(90)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection44() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(91)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection45() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(92)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection47() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(93)
		End Get
	End Property

	''' <summary>
	''' DetailSection51 at 94 comes before DetailSection46 at 95, so this run is not sorted by name
	''' either.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection51() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(94)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection46() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(95)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection60() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(96)
		End Get
	End Property

	''' <summary>
	''' DetailSection39 and DetailSection40 read 97 and 98, and DetailSection48 and DetailSection49
	''' read 99 and 100.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection39() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(97)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection40() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(98)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection48() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(99)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection49() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(100)
		End Get
	End Property

	''' <summary>
	''' Section99 and Section100 read the adjacent positions 101 and 102. No Section98 or Section101
	''' exists in this class.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section99() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(101)
		End Get
	End Property

	''' <summary>
	''' Section100 is the only property whose name number has three digits. It still reads position
	''' 102, not 100, and Sections(100) is what DetailSection49 returns.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section100() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(102)
		End Get
	End Property

	''' <summary>
	''' Section64 at 103 is the last Section-prefixed entry before the final detail run.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section64() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(103)
		End Get
	End Property

	''' <summary>
	''' DetailSection37 opens the last run of DetailSection properties, fifteen positions from 104
	''' to 118.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection37() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(104)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection20() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(105)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection52() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(106)
		End Get
	End Property

	''' <summary>
	''' DetailSection7 at 107 and Section7 at 38 share a number, while Sections(7) belongs to
	''' DetailSection66.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(107)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection38() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(108)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection22() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(109)
		End Get
	End Property

	''' <summary>
	''' As a worked case of removal, dropping the section at position 110 would make DetailSection50
	''' return what DetailSection30 returns now, and DetailSection28 return what Section12 returns
	''' now.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection50() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(110)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection30() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(111)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection21() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(112)
		End Get
	End Property

	''' <summary>
	''' DetailSection23 at 113 shares its number with Section23 at 36.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection23() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(113)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection25() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(114)
		End Get
	End Property

	''' <summary>
	''' DetailSection34, 35 and 36 read the consecutive positions 115, 116 and 117, while Section35
	''' and Section36 read 40 and 42.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection34() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(115)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection35() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(116)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection36() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(117)
		End Get
	End Property

	''' <summary>
	''' DetailSection28 at 118 closes the last detail run, and only Section-prefixed properties come
	''' after it.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property DetailSection28() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(118)
		End Get
	End Property

	''' <summary>
	''' Section12, Section4 and Section2 read the last three positions, 119 to 121, although their
	''' name numbers are small.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section12() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' DetailSection12, with the same number, reads position 74, forty-five places before
			' this one.
			Return Me.ReportDefinition.Sections(119)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Second-to-last position, 120. Removing a section anywhere earlier in the layout
			' leaves Section2 pointing past the end, so that property fails first when the layout
			' shrinks.
			Return Me.ReportDefinition.Sections(120)
		End Get
	End Property

	''' <summary>
	''' Sections(2) is read by Section5, not by this property.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Last position, 121, so the layout holds 122 sections. A section appended to the
			' layout would take position 122, and no property here reaches it until one is added
			' with that index.
			Return Me.ReportDefinition.Sections(121)
		End Get
	End Property

End Class
End Namespace
