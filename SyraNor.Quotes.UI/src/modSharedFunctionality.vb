' Shared helpers for the quoting screens: reading application settings, opening files or links
' through the shell, filling and localizing controls from resource texts, building age and term
' combo ranges from product rules, formatting result labels, checking numeric key input and
' showing validation messages. Localization goes through GetLabelForTag and the localisation text
' lookup, with Localize walking the control tree and passing menu strips to LocalizeMenuItem.
' SetupRetirementAgeCombo uses GetAgeAtCommencement and DateAnniversary_InTheLastMonth to find the
' age before applying limits. NumericCheck hands characters to IsTextNumeric, and
' TransferQuoteToOnline reuses SystemToProcessFile to open the link it receives. The module
' declares no fields, so its helpers hold no state between calls.
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports System.Configuration
Imports SyraNor.Quotes.UI.LANSettings
Imports SyraNor.Client.ClientLink
Imports SyraNor.Client.ClientLink.Configuration
Imports SyraNor.Client.ClientLink.Messages

Module modSharedFunctionality

    ''' <summary>
    ''' Opens the provided file using the system's default method
    ''' </summary>
    ''' <param name="FileToProcess">A string containing the path to the file to open</param>
    Friend Sub SystemToProcessFile(ByVal FileToProcess As String)

        ' Declarations
        Dim proc As System.Diagnostics.Process

        ' Start the requested file using Windows processes
        proc = New System.Diagnostics.Process
        ' Shell execution lets the system pick the program associated with a document or a web
        ' address, so FileToProcess does not have to be an executable.
        proc.StartInfo.UseShellExecute = True
        proc.StartInfo.FileName = FileToProcess
        If System.Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono's shell start runs only programs: a document or address goes to the desktop's opener.
            proc.StartInfo.FileName = "xdg-open"
            ' The path is wrapped in double quotes so that a path containing spaces reaches
            ' xdg-open as one argument.
            proc.StartInfo.Arguments = """" & FileToProcess & """"
        End If
        proc.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
        proc.Start()
    End Sub

    ''' <summary>
    ''' Asks whether the quote last opened from a local folder should be overwritten; the message
    ''' tells the user to use "Save as" from the quote menu otherwise.
    ''' </summary>
    Friend Function OverwriteQuoteData() As Boolean

        Dim diagResult As DialogResult

        ' The quote has been last opened from a local directory
        ' Configure and show the MessageBox
        diagResult = MessageBox.Show("Möchten Sie das ursprüngliche Angebot überschreiben?" & ControlChars.Cr & "(Falls nein, bitte wählen Sie im Menü Angebot ""Speichern unter"".)", _
                                     "Save Confirmation", _
                                     MessageBoxButtons.YesNo, _
                                     MessageBoxIcon.Question)

        ' Only a Yes answer counts as consent; closing the box or choosing No both give False.
        Return If(diagResult = Windows.Forms.DialogResult.Yes, True, False)
    End Function

    ''' <summary>
    ''' Returns the location of the quotes database file, that is specified in the config file.
    ''' </summary>
    Public Function GetQuotesDatabaseLocation() As String
        ' AppSettings returns Nothing when the key is absent, so callers get Nothing rather than
        ' an empty path in that case.
        Return System.Configuration.ConfigurationManager.AppSettings("QuotesDatabaseFile")
    End Function

    ''' <summary>
    ''' Gives the configured application mode in upper case, so "demo" and "Demo" both come back as
    ''' "DEMO".
    ''' </summary>
    Public Function GetAppMode() As String
        Dim appMode As String = System.Configuration.ConfigurationManager.AppSettings("applicationMode")
        ' A missing or empty setting becomes the marker "ERROR", which callers can compare against
        ' instead of testing for Nothing.
        If String.IsNullOrEmpty(appMode) Then appMode = "ERROR"

        Return UCase(appMode)
    End Function

    ''' <summary>
    ''' Transfer is enabled only when the setting reads "true" in any letter case; a missing key, an
    ''' empty value or any other text such as "yes" or "1" gives False.
    ''' </summary>
    Public Function GetAllowTransferToOnline() As Boolean
        Dim allowTransferToOnline As String = ""
        allowTransferToOnline = System.Configuration.ConfigurationManager.AppSettings("AllowTransferToOnline")
        If String.IsNullOrEmpty(allowTransferToOnline) Then Return False Else If UCase(allowTransferToOnline) = "TRUE" Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Decides from the month difference between the two dates, reduced modulo 12, whether the
    ''' yearly anniversary of the first date falls within the month before CurrentDate.
    ''' </summary>
    Public Function DateAnniversary_InTheLastMonth(ByVal DateAnniversary As DateTime, ByVal CurrentDate As DateTime) As Boolean

        ' VB Mod keeps the sign of the left operand, so a negative month difference gives a
        ' negative remainder and ends in Case Else, returning False.
        Select Case CInt(SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.DateDifference(DateAnniversary, CurrentDate, SyraNor.Quotes.QuariNia.ExtensionMethods.IntervalType.Month, SyraNor.Quotes.QuariNia.ExtensionMethods.PrecisionType.Exact) Mod 12)

            ' With a whole number of years between the dates, the anniversary counts only if its
            ' day of month is not later than the current day.
            Case 0 : Return (DateAnniversary.Day <= CurrentDate.Day)
            ' One month past a whole year still counts when the anniversary day is later than the
            ' current day, so the month-old anniversary has not yet been overtaken by a full
            ' month.
            Case 1 : Return (DateAnniversary.Day > CurrentDate.Day)
            Case Else : Return False

        End Select

    End Function

    ''' <remarks>This is to handle the fact that only one character replacement can be performed at once</remarks>
    Public Function ReplaceApostrophe(ByRef strInput As String) As String

        ' Declarations
        Dim i As Integer
        ' Works on a copy so the ByRef argument is left unchanged for the caller.
        Dim sWork As String

        'get the string
        sWork = strInput

        ' InStr is 1-based and returns 0 when there is no apostrophe, so a string without one,
        ' including an empty string, is returned as it came in.
        i = InStr(1, strInput, "'")

        While i <> 0
            ' Each single quote is doubled; for "a'b'c" the first pass at position 2 gives
            ' "a''b'c".
            sWork = Left(sWork, i - 1) & "''" & Mid(sWork, i + 1)
            ' The search resumes two places further on so it skips the pair just inserted; in
            ' "a''b'c" it starts at 4, finds 5 and yields "a''b''c", then finds nothing from 7.
            i = InStr(i + 2, sWork, "'")
        End While

        Return sWork

    End Function


    ''' <summary>
    ''' Finds the position of the first combo item whose ToString equals strItem exactly, which can
    ''' then be used as SelectedIndex.
    ''' </summary>
    Public Function GetIndex(ByVal combo As ComboBox, ByVal strItem As String) As Integer

        ' Declarations
        Dim i As Integer
        Dim j As Integer

        ' Stays -1 when nothing matches, the same value SelectedIndex uses for no selection, so
        ' the result can be assigned directly.
        j = -1
        For i = 0 To combo.Items.Count - 1
            ' The comparison is case sensitive and stops at the first match, so duplicate items
            ' always resolve to the lower index.
            If combo.Items.Item(i).ToString = strItem Then
                j = i
                Exit For
            End If
        Next

        Return j

    End Function

    ''' <summary>
    ''' Meant for key handlers: character code 39 is the single quote, which is filtered out, and
    ''' every other character is passed through unchanged.
    ''' </summary>
    Public Function nullify_Quotecharacter(ByRef CharPressed As Char) As Char

        If (Asc(CharPressed) = 39) Then
            Return ""
        Else
            Return CharPressed
        End If

    End Function

    ''' <summary>
    ''' Replaces a menu caption that ends in a resource number with the localized text, then does
    ''' the same for every child item; the parameter is Object so the same code can read Text and
    ''' child collections of different menu types through late binding.
    ''' </summary>
    Public Sub LocalizeMenuItem(ByRef objMenuControl As Object)

        Dim sCaption As String
        Dim associatedMenuIndex() As String

        ' Captions are expected either as words followed by a number, for example "Datei 105", or
        ' as a single token whose last three characters are digits.
        associatedMenuIndex = Split(objMenuControl.Text, " ")

        ' A single token means no space was found, so only its last three characters can hold the
        ' resource number, as in "mnu123" giving 123.
        If UBound(associatedMenuIndex) = 0 Then
            If IsNumeric(Right(objMenuControl.Text, 3)) Then
                sCaption = SyraNor.Quotes.MelvaVel.Localisation.GetText(CLng(Right(objMenuControl.Text, 3)))
            Else
                sCaption = objMenuControl.Text
            End If
        Else
            ' With several words only the last word is tried as the resource number, so "Save as
            ' 210" looks up 210.
            If IsNumeric(associatedMenuIndex(UBound(associatedMenuIndex))) Then
                sCaption = SyraNor.Quotes.MelvaVel.Localisation.GetText(SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(associatedMenuIndex(UBound(associatedMenuIndex))))
            Else
                sCaption = objMenuControl.Text
            End If
        End If
        ' When the lookup gives nothing, the last four characters are dropped, which removes a
        ' space and a three-digit number; "Datei 105" becomes "Datei". Captions of four characters
        ' or fewer are set to the empty lookup result instead.
        If sCaption = String.Empty And Len(objMenuControl.Text) > 4 Then
            objMenuControl.Text = Left(objMenuControl.Text, Len(objMenuControl.Text) - 4)
        Else
            objMenuControl.Text = sCaption
        End If

        ' The exact type name decides how to reach children: drop-down items for a menu item,
        ' top-level items for the strip itself; any other type has no children walked.
        If objMenuControl.GetType.Name = "ToolStripMenuItem" Then
            For Each objMenuTool In objMenuControl.dropdownitems
                LocalizeMenuItem(objMenuTool)
            Next
        ElseIf objMenuControl.GetType.Name = "MenuStrip" Then
            For Each objMenuTool In objMenuControl.items
                LocalizeMenuItem(objMenuTool)
            Next
        End If


    End Sub

    ''' <summary>
    ''' Fills a combo from consecutive localized texts starting at ResourceIndex and stopping at the
    ''' "*****" marker, and selects the entry marked as default.
    ''' </summary>
    Public Sub LoadCombo(ByVal objCombo As ComboBox, ByVal ResourceIndex As Integer)

        Dim indexDefault As Integer
        Dim sFirstChars As String

        ' Existing items are removed first, so calling again with another resource block replaces
        ' the list rather than extending it.
        objCombo.Items.Clear()
        Dim i As Integer = ResourceIndex
        Dim sItemContents As String = SyraNor.Quotes.MelvaVel.Localisation.GetText(i)
        ' The loop relies on the marker text; for ResourceIndex 500 with texts "A", "default:B",
        ' "*****" at 500 to 502 the combo gets "A" and "B".
        Do Until sItemContents = "*****"
            sFirstChars = Left(sItemContents, 8)
            ' The eight-character prefix "default:" is removed before display and its offset from
            ' ResourceIndex is remembered; in the example above 501 - 500 gives index 1.
            If sFirstChars = "default:" Then
                indexDefault = i - ResourceIndex
                objCombo.Items.Add(Mid(sItemContents, InStr(sItemContents, ":") + 1))
            Else
                objCombo.Items.Add(sItemContents)
            End If
            i = i + 1
            sItemContents = SyraNor.Quotes.MelvaVel.Localisation.GetText(i)
        Loop

        ' Without a "default:" entry indexDefault keeps its initial 0, so the first item is
        ' selected; with several marked entries the last one wins.
        objCombo.SelectedIndex = indexDefault


    End Sub

    ''' <summary>
    ''' Sets captions from the Tag property across a control tree: each control's Tag holds a
    ''' resource number that GetLabelForTag turns into text.
    ''' </summary>
    Public Sub Localize(ByVal subjectControl As Control)
        ' BaseType is checked because forms are declared as subclasses of Form, so a designer
        ' form's own type name never equals "Form"; a form derived from another custom form is not
        ' titled here.
        If subjectControl.GetType.BaseType.Name = "Form" Then
            subjectControl.Text = GetLabelForTag(subjectControl.Tag)
        End If

        For Each objControl In subjectControl.Controls
            Dim i As Integer
            ' Dispatch is on the exact runtime type name, so a control whose class derives from
            ' one of these types under another name is neither relabelled nor searched for
            ' children.
            Select Case objControl.GetType.Name
                Case "GroupBox"
                    Dim objGroupBox As New GroupBox
                    objGroupBox = CType(objControl, GroupBox)
                    ' Children are localized before the group box caption is set, so nested
                    ' containers are covered at any depth.
                    Localize(objGroupBox)
                    If Not objGroupBox.Tag Is Nothing Then
                        If Not objGroupBox.Tag Is Nothing Then
                            objGroupBox.Text = GetLabelForTag(objGroupBox.Tag)
                        End If
                    End If
                Case "Label"
                    Dim objLabel As Label
                    objLabel = CType(objControl, Label)
                    ' An empty Tag string is skipped so the label keeps its designer text instead
                    ' of receiving the empty result of a failed lookup.
                    If objLabel.Tag Is Nothing Then
                    ElseIf objLabel.Tag.ToString <> "" Then
                        objLabel.Text = GetLabelForTag(objLabel.Tag)
                    End If
                Case "CommandButton", "Button", "OptionButton"
                    Dim objButton As Button
                    objButton = CType(objControl, Button)
                    If Not objButton.Tag Is Nothing Then
                        objButton.Text = GetLabelForTag(objButton.Tag)
                    End If
                Case "RadioButton"
                    Dim objOptionButton As System.Windows.Forms.RadioButton
                    objOptionButton = CType(objControl, RadioButton)
                    If Not objOptionButton.Tag Is Nothing Then
                        objOptionButton.Text = GetLabelForTag(objOptionButton.Tag)
                    End If
                Case "MenuStrip"
                    ' Menu strips are handed to LocalizeMenuItem, which reads resource numbers
                    ' from the captions rather than from Tag.
                    LocalizeMenuItem(objControl)
                Case "Menu"
                    Dim sCaption As String
                    Dim associatedMenuIndex() As String

                    ' Same caption rules as LocalizeMenuItem: the last word, or the last three
                    ' characters of a single word, gives the resource number.
                    associatedMenuIndex = Split(objControl.text, " ")
                    If UBound(associatedMenuIndex) = 0 Then
                        If IsNumeric(Right(objControl.text, 3)) Then
                            sCaption = SyraNor.Quotes.MelvaVel.Localisation.GetText(CLng(Right(objControl.text, 3)))
                        Else
                            sCaption = objControl.text
                        End If
                    Else
                        If IsNumeric(associatedMenuIndex(UBound(associatedMenuIndex))) Then
                            sCaption = SyraNor.Quotes.MelvaVel.Localisation.GetText(SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(associatedMenuIndex(UBound(associatedMenuIndex))))
                        Else
                            sCaption = objControl.text
                        End If
                    End If
                    ' Without the length guard used in LocalizeMenuItem, this trims four
                    ' characters whenever the lookup is empty.
                    If sCaption = String.Empty Then
                        objControl.text = Left(objControl.text, Len(objControl.text) - 4)
                    Else
                        objControl.text = sCaption
                    End If
                Case "Frame", "TabControl", "TabPage"
                    ' Containers are walked first; their own caption changes only when both the
                    ' current Text and the Tag are non-empty.
                    Localize(objControl)
                    If objControl.Tag Is Nothing Then
                    ElseIf objControl.Text <> "" Then
                        If objControl.Tag.ToString <> "" Then
                            objControl.Text = GetLabelForTag(objControl.Tag)
                        End If
                    End If
                Case "Toolbar"
                    ' For toolbars only tooltips are localized from each button's Tag; the button
                    ' texts are left alone.
                    Dim objToolBar As System.Windows.Forms.ToolBar = CType(objControl, ToolBar)
                    Dim numButton As Integer = objControl.Buttons.Count
                    For i = 1 To numButton
                        If objToolBar.Buttons.Item(i).Tag IsNot Nothing Then
                            objToolBar.Buttons.Item(i).ToolTipText = GetLabelForTag(objToolBar.Buttons.Item(i).Tag)
                        End If
                    Next
                Case "ToolStrip"
                    Dim objToolStrip As System.Windows.Forms.ToolStrip = CType(objControl, ToolStrip)
                    ' Items are indexed from 0 to Count - 1; each tagged item gets a localized
                    ' tooltip, while items without a Tag keep theirs.
                    Dim numButton As Integer = CInt(objControl.items.Count - 1)
                    For i = 0 To numButton
                        If objToolStrip.Items.Item(i).Tag IsNot Nothing Then
                            objToolStrip.Items.Item(i).ToolTipText = GetLabelForTag(objToolStrip.Items.Item(i).Tag)
                        End If
                    Next

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Gets the terms days for guaranteed period, sort by RetirementAge
    ''' </summary>
    ''' <param name="cmbGuaranteePeriod">cmbGuaranteePeriod from Insurance objects</param>
    ''' <param name="objProductRules">A different objProductRules for each Insurance</param>
    ''' <param name="RetirementAge">The Retirement required at Insurance age</param>
    Public Sub SetupGuaranteePeriod(ByVal cmbGuaranteePeriod As System.Windows.Forms.ComboBox, _
                                    ByVal objProductRules As SyraNor.Quotes.TalriLia.Products.ProductRules, _
                                    ByVal RetirementAge As Int32)

        ' Declarations
        Dim j, Min, Max As Integer

        'clear combos
        cmbGuaranteePeriod.Items.Clear()

        ' Lengthens the minimum guarantee so retirement age plus term reaches the minimum age:
        ' with Min_Age_GuaranteedPeriod 65, Min_Term_GuaranteedPeriod 5 and RetirementAge 62, Min
        ' is 5 + 3 = 8.
        If RetirementAge < objProductRules.Min_Age_GuaranteedPeriod Then
            Min = objProductRules.Min_Term_GuaranteedPeriod + (objProductRules.Min_Age_GuaranteedPeriod - RetirementAge)
        Else
            Min = objProductRules.Min_Term_GuaranteedPeriod
        End If

        ' Caps the term so retirement age plus term does not exceed the maximum age: with
        ' Max_Age_GuaranteedPeriod 85, Max_Term_GuaranteedPeriod 25 and RetirementAge 62, 87 > 85
        ' gives Max 23, so the list runs from 8 to 23.
        If RetirementAge + objProductRules.Max_Term_GuaranteedPeriod > objProductRules.Max_Age_GuaranteedPeriod Then
            Max = objProductRules.Max_Age_GuaranteedPeriod - RetirementAge
        Else
            Max = objProductRules.Max_Term_GuaranteedPeriod
        End If

        For j = Min To Max
            cmbGuaranteePeriod.Items.Add(CStr(j))
        Next

        ' The product default is shown only when it lies inside the computed range; otherwise the
        ' first, shortest term is selected.
        If (objProductRules.DefaultGuaranteedPeriod >= Min And objProductRules.DefaultGuaranteedPeriod <= Max) Then
            cmbGuaranteePeriod.Text = objProductRules.DefaultGuaranteedPeriod.ToString()
        Else
            cmbGuaranteePeriod.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' setupRetirementAgeCombo - setup Retirement age Combo for FKP
    ''' </summary>
    Public Sub SetupRetirementAgeCombo(ByRef cmbRetireAge As ComboBox, ByRef objProductRules As SyraNor.Quotes.TalriLia.Products.ProductRules, ByRef dtDOB As DateTime, ByRef dtCommencementDate As DateTime)

        ' Declarations
        Dim j, Min, Max, AgeLast, AgeRetireOld As Integer

        'lade Ageretire selected as numeric (selindex=0)

        If cmbRetireAge.Items.Count > 0 Then
            ' The current choice is read before the list is cleared so it can be restored if it is
            ' still allowed under the new limits.
            AgeRetireOld = CShort(cmbRetireAge.Text)
        Else
            AgeRetireOld = 0
        End If

        'clear combos
        cmbRetireAge.Items.Clear()

        'determin start Limits

        AgeLast = GetAgeAtCommencement(dtDOB, dtCommencementDate)

        ' The age is raised by one unless the birthday anniversary fell within the month before
        ' commencement, so the quote works with the age the person is reaching rather than the
        ' completed years alone.
        If Not DateAnniversary_InTheLastMonth(dtDOB, dtCommencementDate) Then
            AgeLast = AgeLast + 1
        End If

        ' The lowest retirement age is the larger of age plus minimum term and the product
        ' minimum: age 41, Min_Term 10 and Min_Retire_Age 60 give 60.
        If AgeLast + objProductRules.Min_Term > objProductRules.Min_Retire_Age Then
            Min = AgeLast + objProductRules.Min_Term
        Else
            Min = objProductRules.Min_Retire_Age
        End If

        ' The highest is the smaller of age plus maximum term and the product maximum: age 41,
        ' Max_Term 30 and Max_Retire_Age 67 give 67, so the list runs from 60 to 67.
        If AgeLast + objProductRules.Max_Term < objProductRules.Max_Retire_Age Then
            Max = AgeLast + objProductRules.Max_Term
        Else
            Max = objProductRules.Max_Retire_Age
        End If

        If Min > objProductRules.Max_Retire_Age Then
            ' Quote will round up condition
            cmbRetireAge.Items.Clear()
            ' With no possible retirement age the combo is left empty and disabled; the branch
            ' below does not set Enabled, so enabling it again is left to the caller.
            cmbRetireAge.Enabled = False
        Else
            cmbRetireAge.Items.Clear()
            For j = Min To Max
                cmbRetireAge.Items.Add(CStr(j))
            Next

            ' Selection order is the previous choice if still in range, then the product default
            ' retirement age, then the first entry.
            If (Min <= AgeRetireOld And AgeRetireOld <= Max) Then
                cmbRetireAge.Text = AgeRetireOld.ToString()
            ElseIf (Min <= objProductRules.Default_Retirement_Age And objProductRules.Default_Retirement_Age <= Max) Then
                cmbRetireAge.Text = objProductRules.Default_Retirement_Age.ToString()
            Else
                cmbRetireAge.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' setupTermCombo
    ''' </summary>
    Public Sub SetUpTermCombo(ByRef cmbRetireAge As ComboBox, ByRef objProductRules As SyraNor.Quotes.TalriLia.Products.ProductRules, ByRef numAgeLast As Integer)

        ' Declarations
        Dim j, Min, Max, Min0, RetSrvOld As Integer

        'lade Ageretire selected as numeric (selindex=0)
        If cmbRetireAge.Items.Count > 0 Then
            ' The previously shown term is captured before clearing so it can be selected again
            ' when still valid.
            RetSrvOld = CShort(cmbRetireAge.Text)
        Else
            RetSrvOld = 0
        End If

        'clear combos
        cmbRetireAge.Items.Clear()

        'ermittle Limits
        '*****************
        If numAgeLast + objProductRules.Min_Term < objProductRules.Min_Retire_Age Then
            ' The minimum term is stretched so that age plus term reaches the minimum retirement
            ' age: age 45 with Min_Retire_Age 60 and Min_Term 10 gives 15.
            Min = objProductRules.Min_Retire_Age - numAgeLast
        Else
            Min = objProductRules.Min_Term
        End If

        ' The maximum term is cut so that age plus term stays within the maximum retirement age:
        ' age 45 with Max_Retire_Age 67 and Max_Term 25 gives 22.
        If numAgeLast + objProductRules.Max_Term > objProductRules.Max_Retire_Age Then
            Max = objProductRules.Max_Retire_Age - numAgeLast
        Else
            Max = objProductRules.Max_Term
        End If

        Min0 = Min
        ' When the limits cross, the combo stays empty and keeps its enabled state, so the earlier
        ' selection is lost.
        If Min > Max Then
            ' Quote will round up condition
        Else

            For j = Min To Max
                cmbRetireAge.Items.Add(CStr(j))
            Next

            ' Selection order is the earlier term if it still fits, then the product default term,
            ' then the first entry.
            If Max >= RetSrvOld And RetSrvOld >= Min Then
                cmbRetireAge.Text = RetSrvOld.ToString()
            ElseIf (Min <= objProductRules.Default_Retirement_Term And objProductRules.Default_Retirement_Term <= Max) Then
                cmbRetireAge.Text = objProductRules.Default_Retirement_Term.ToString()
            Else
                cmbRetireAge.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides a tab by taking it out of the tab control and shows it by adding it back, since a
    ''' WinForms TabPage does not disappear from the tab strip through its Visible property.
    ''' </summary>
    Public Sub TabPageShowHide(ByVal tabCtl As System.Windows.Forms.TabControl,
        ByVal page As System.Windows.Forms.TabPage,
        ByVal show As Boolean)

        If (show) Then
            If (Not tabCtl.TabPages.Contains(page)) Then
                ' A page added back is appended after the existing tabs, so the tab order can
                ' differ from the designer order after hiding and showing.
                tabCtl.TabPages.Add(page)
                ' Texts are localized again each time the page is added back.
                SyraNor.Quotes.UI.Localize(page)
            End If
        Else
            ' Removing a page that is not present is avoided by the check, so repeated hide calls
            ' do nothing.
            If (tabCtl.TabPages.Contains(page)) Then
                tabCtl.TabPages.Remove(page)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Extension on Label for showing a calculated result: the label is disabled with one back
    ''' colour when there is nothing to show, or enabled with another back colour and the formatted
    ''' text.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Friend Sub FormatResultField(ByRef label As System.Windows.Forms.Label, ByVal Result As String, ByVal blCurr As Boolean, ByVal blShowZero As Boolean)

        ' Text is cleared first, so a disabled label never keeps an earlier result.
        label.Text = String.Empty

        If blCurr Then
            ' Fix drops the fractional part, so a result read as 1234.56 is shown as a whole
            ' amount of 1234; negative amounts are then clamped to 0.
            Dim dblResult As Double = Fix(SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToDouble(Result))
            If dblResult < 0 Then dblResult = 0

            ' A zero amount, including one that was negative before clamping, disables the label
            ' unless blShowZero asks for zeros to be shown.
            If dblResult = 0 And blShowZero = False Then
                label.Enabled = False
                label.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
            Else
                label.Enabled = True
                label.Text = SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(dblResult)
                label.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
            End If
        Else
            ' For text results, "0" and empty are always treated as nothing to show, and any text
            ' containing a minus sign is hidden too unless blShowZero is set; "0.00" does not
            ' equal "0" and is therefore shown.
            If (Result = "0" Or Result = String.Empty Or (InStr(1, Result, "-") > 0 And blShowZero = False)) Then
                label.Enabled = False
                label.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
            Else

                label.Enabled = True
                label.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
                label.Text = Result
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rounded up according to previous calculator versions
    ''' </summary>
    ''' <param name="blCurr">Currency format with .00 decimals</param>
    ''' <param name="blShowZero">show Zero Values in the result</param>
    <System.Runtime.CompilerServices.Extension()>
    Friend Sub FormatResultFieldWithDecimals(ByRef label As System.Windows.Forms.Label, ByVal Result As String, ByVal blCurr As Boolean, ByVal blShowZero As Boolean)
        ' Differs from FormatResultField only in the currency branch, where the fraction is kept
        ' and passed to the euro formatter instead of being truncated.
        Dim ResultFRC As String = "#,###,###,##0.00 €"

        label.Text = String.Empty

        If (blCurr) Then
            Dim dblResult As Double
            dblResult = SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToDouble(Result)
            ' Negative amounts are shown as zero, or hide the label when zeros are not wanted, as
            ' in FormatResultField.
            If (dblResult < 0) Then dblResult = 0

            If (dblResult = 0) And (Not blShowZero) Then
                label.Enabled = False
                label.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
            Else
                label.Enabled = True
                label.Text = SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(dblResult)
                label.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
            End If
        Else

            If (Result = "0" Or Result = String.Empty Or (InStr(1, Result, "-") > 0 And blShowZero = False)) Then
                label.Enabled = False
                label.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
            Else
                label.Enabled = True
                label.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
                label.Text = Result
            End If

        End If
    End Sub

    ''' <summary>
    ''' Decides whether a key press may be added to a numeric text; charToCheck can also be a whole
    ''' pasted string when called again for a paste.
    ''' </summary>
    Public Function NumericCheck(ByVal charToCheck As String, ByVal currentValue As String, ByVal allowDecimals As Boolean, Optional ByVal selTextLen As Integer = 0, Optional ByVal textPos As Integer = 0) As Boolean

        NumericCheck = False

        Dim sNewValue As String = currentValue + charToCheck.ToString
        ' Separators come from the current thread culture, so under a culture that groups with "."
        ' and uses "," for decimals, typing "." is refused while "," goes on to IsTextNumeric.
        Dim sCurrencyGroupSeparator As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator
        Dim sCurrencyDecimalSeparator As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator

        If InStr(charToCheck, " ") > 0 Then
            ' Prevent embedded spaces in text
            Return False
        ElseIf charToCheck = sCurrencyGroupSeparator Then
            ' Trying to insert the group separator manually. Not allowed.
            Return False
        ElseIf Char.IsNumber(CChar(charToCheck)) Then
            ' If it's a number
            Return IsTextNumeric(charToCheck.ToString(), currentValue, allowDecimals, selTextLen, textPos)
        ElseIf Char.IsControl(CChar(charToCheck)) Then
            ' This is a symbol or a control, check for a control code
            If (Asc(charToCheck) = 22) Then
                ' If paste operation...
                If My.Computer.Clipboard.ContainsText = True Then
                    ' ... and if text is pasted into an empty field...


                    If IsNumeric(My.Computer.Clipboard.GetText()) Then
                        ' ... and if text is numeric...

                        ' ... perform separate validation on digits as though they were added one by one
                        Return (NumericCheck(My.Computer.Clipboard.GetText(), currentValue, allowDecimals, selTextLen))
                    Else
                        'Not numeric, not accepted
                        Return False
                    End If

                Else
                    ' No text in clipboard
                    Return True
                End If
            Else
                ' Not a paste operation: no further checks required
                Return True
            End If

        Else
            ' Character it first tested can only be punctuation mark, control not paste, number 
            ' So it has to be a sanctioned punctuation character, so perform extra checks
            Return (IsTextNumeric(charToCheck.ToString(), currentValue, allowDecimals, selTextLen, textPos))

        End If

    End Function


    ''' <summary>
    ''' Tests the text as it would be with charToCheck appended to the end of currentValue, whatever
    ''' the caret position.
    ''' </summary>
    Private Function IsTextNumeric(ByVal charToCheck As String, ByVal currentValue As String, ByVal allowDecimals As Boolean, ByVal selTextLen As Integer, ByVal textPos As Integer) As Boolean

        Dim sCurrentDecimalSeparator As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        Dim sNewValue As String = currentValue + charToCheck.ToString()
        IsTextNumeric = False

        If allowDecimals Then
            ' Blocks a third decimal digit: currentValue "12,34" with caret at 5 becomes "12,345",
            ' three digits follow the separator found at 3, and 5 is not below 3, so the key is
            ' refused; with caret at 1 the check is skipped and parsing decides.
            If (InStr(sNewValue, sCurrentDecimalSeparator) > 0) AndAlso (Len(Mid$(sNewValue, InStr(sNewValue, sCurrentDecimalSeparator) + 1)) > 2) AndAlso (selTextLen = 0) AndAlso Not (textPos < InStr(currentValue, sCurrentDecimalSeparator)) Then
                ' Cannot type more numbers after 2 decimals entered
                IsTextNumeric = False
            Else
                Dim dblResult As Double = 0
                ' Double.TryParse uses the current culture, so the separator and sign rules follow
                ' the user's regional settings.
                IsTextNumeric = Double.TryParse(sNewValue, dblResult)
            End If
        Else
            Dim dblResult As Int64 = 0
            ' Without decimals the text must parse as a 64-bit integer, which refuses the decimal
            ' separator and any value beyond the Int64 range.
            IsTextNumeric = Int64.TryParse(sNewValue, dblResult)
        End If

    End Function

    ''' <summary>
    ''' Turns a control Tag holding a resource number into localized text; a missing or empty Tag
    ''' gives an empty string without calling the lookup.
    ''' </summary>
    Public Function GetLabelForTag(ByVal tagObject As Object) As String

        Dim strLabelReturn As String = String.Empty

        If tagObject IsNot Nothing Then
            If Not String.IsNullOrEmpty(tagObject.ToString) Then
                ' The Tag text is converted by ToInt32 before the lookup, so the Tag is expected
                ' to hold only the number.
                strLabelReturn = SyraNor.Quotes.MelvaVel.Localisation.GetText(SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(tagObject.ToString))
            End If
        End If

        Return strLabelReturn

    End Function

    ''' <summary>
    ''' Same lookup with insertValue passed on to the localisation call; an empty insertValue also
    ''' gives an empty string.
    ''' </summary>
    Public Function GetLabelForTag(ByVal tagObject As Object, ByVal insertValue As String) As String

        Dim strLabelReturn As String = String.Empty

        If tagObject IsNot Nothing Then
            If Not String.IsNullOrEmpty(tagObject.ToString) And Not String.IsNullOrEmpty(insertValue) Then
                strLabelReturn = SyraNor.Quotes.MelvaVel.Localisation.GetText(SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(tagObject.ToString), insertValue)
            End If
        End If

        Return strLabelReturn
    End Function

    ''' <summary>
    ''' Decodes Base64 text to bytes and reads them as UTF-8; Convert.FromBase64String throws a
    ''' FormatException for input that is not valid Base64.
    ''' </summary>
    Public Function Base64Decode(ByVal encodedString As String) As String

        Dim decodedString As String = encodedString

        Dim encodedBytes As Byte()
        encodedBytes = Convert.FromBase64String(encodedString)
        decodedString = New String(System.Text.Encoding.UTF8.GetChars(encodedBytes))

        Return decodedString
    End Function

    Public Function GetApplicationVersion() As String

        ' ProductVersion is read from the executing application's assembly attributes.
        Return "Version " & Windows.Forms.Application.ProductVersion & " 01/2020"
    End Function

    ''' <summary>
    ''' Shows a modal information window built from the named rich text file with the given size and
    ''' an empty caption.
    ''' </summary>
    Public Sub ShowInfo(ByVal RichTextFileName As String, ByVal infoType As modEnums.InfoDialogSize)
        Dim frmInfo As New frmInfo()
        frmInfo.LoadInfo(RichTextFileName, infoType, "")
        frmInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same as the two-argument form, with the caption supplied by the caller.
    ''' </summary>
    Public Sub ShowInfo(ByVal RichTextFileName As String, ByVal infoType As modEnums.InfoDialogSize, ByVal msgboxCaption As String)
        Dim frmInfo As New frmInfo()
        frmInfo.LoadInfo(RichTextFileName, infoType, msgboxCaption)
        frmInfo.ShowDialog()
    End Sub

    Public Function AppPath() As String

        ' Directory of the running executable, without a trailing separator.
        Return System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)

    End Function
    ''' <summary>
    ''' Maps a calculator type to its screen controller; several types share one controller class,
    ''' which then receives productId to tell them apart.
    ''' </summary>
    Public Function GetQuoteController(ByVal productId As SyraNor.Quotes.QuariNia.Enums.Calculator_Types) As SyraNor.Quotes.UI.Interfaces.IQuoteController

        Dim quoteController As SyraNor.Quotes.UI.Interfaces.IQuoteController = Nothing

        Select Case productId
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.Fokus30product
                quoteController = New Products.FKP.FKP_Controller
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GnbMarket, SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GnbMaster, SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GnbFromOutSystems
                quoteController = New Products.GNB.GNB_Controller(productId)
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.Security_class_V
                quoteController = New Products.SKV.SKV_Controller
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GnRentePlus
                quoteController = New Products.GNR.GNR_Controller
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GNPension_Plus
                quoteController = New Products.GNP.GNP_Controller
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GNRente_Indexee
                quoteController = New Products.GIR.GIR_Controller
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GFV_OLD, SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GFV_Master
                quoteController = New Products.GFV.GFV_Controller(productId)
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.RechercheLongHaul, SyraNor.Quotes.QuariNia.Enums.Calculator_Types.RechercheLongHaul_exp
                quoteController = New Products.RLS.RLS_Controller(productId)
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.BanquiersPlus
                quoteController = New Products.BUS.BUS_Controller
            ' These types and any type not listed leave quoteController as Nothing, so callers
            ' must check the result before use.
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.RichessePlus
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.SyraNorterm10
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.SyraNorterma65
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GWL
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.SyraNortermConv
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.Ciber
            Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GnAbsicherungLeben

        End Select

        Return quoteController
    End Function

    ''' <summary>
    ''' Empty or missing messages show nothing, which lets callers pass message text without
    ''' checking it first.
    ''' </summary>
    Public Sub ShowError(ByVal userMessage As String)
        If Not String.IsNullOrEmpty(userMessage) Then MessageBox.Show(userMessage, "SyraNor", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Public Sub ShowWarning(ByVal userMessage As String)
        If Not String.IsNullOrEmpty(userMessage) Then MessageBox.Show(userMessage, "SyraNor", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
    Public Sub ShowInfo(ByVal userMessage As String)
        If Not String.IsNullOrEmpty(userMessage) Then MessageBox.Show(userMessage, "SyraNor", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows at most one message box: messages are sorted and only the first decides what is shown.
    ''' </summary>
    Public Sub ShowResult(ByVal result As SyraNor.Quotes.QuariNia.Validation.ValidationResult)
        If result.Messages.Count > 0 Then
            result.SortMessages()
            ' If the first message after sorting has no text, nothing is shown even when later
            ' messages have text.
            If Not String.IsNullOrEmpty(result.Messages(0).DisplayText) Then
                Select Case result.Messages.Item(0).Severity
                    ' failure messages are only those associated with the user vailidation and save operations
                    ' these have an order of 100 and will be floated to the top on the sort.
                    ' If there are several failure messages, only display the first one
                    Case SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.ErrorResult
                        ' For failures the text comes from the first message filtered by failure
                        ' severity, not from the head of the sorted list.
                        ShowError(result.FilterMessages(SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.ErrorResult)(0).DisplayText)
                    Case SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.WarningResult
                        ShowWarning(result.Messages.Item(0).DisplayText)
                    Case Else
                        ShowInfo(result.Messages.Item(0).DisplayText)
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows messages in stored order, without sorting, up to a separate count per severity; a
    ''' count of 0 suppresses that severity, so counts (0, 1, 2) show no information, one warning
    ''' and up to two failures.
    ''' </summary>
    Public Sub ShowResult(ByVal result As SyraNor.Quotes.QuariNia.Validation.ValidationResult, ByVal noInfoMsgsToShow As Integer, ByVal noWarnMsgsToShow As Integer, ByVal noFailureMsgsToShow As Integer)
        Dim shownInfoMsgs As Integer = 0
        Dim shownWarnMsgs As Integer = 0
        Dim shownFailureMsgs As Integer = 0
        If result.Messages.Count > 0 Then
            For index As Integer = 0 To result.Messages.Count - 1
                ' Messages with empty text are skipped and do not use up any of the counts.
                If Not String.IsNullOrEmpty(result.Messages(index).DisplayText) Then
                    Select Case result.Messages.Item(index).Severity
                        Case SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.ErrorResult
                            If shownFailureMsgs < noFailureMsgsToShow Then
                                ShowError(result.Messages.Item(index).DisplayText)
                                shownFailureMsgs += 1
                            End If
                        Case SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.WarningResult
                            If shownWarnMsgs < noWarnMsgsToShow Then
                                ShowWarning(result.Messages.Item(index).DisplayText)
                                shownWarnMsgs += 1
                            End If
                        Case SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.InformationalResult
                            If shownInfoMsgs < noInfoMsgsToShow Then
                                ShowInfo(result.Messages.Item(index).DisplayText)
                                shownInfoMsgs += 1
                            End If
                        Case Else
                            'Do Nothing
                    End Select
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' As the four-argument form, except that failures can be shown with the warning icon while
    ''' still counting against the failure limit.
    ''' </summary>
    Public Sub ShowResult(ByVal result As SyraNor.Quotes.QuariNia.Validation.ValidationResult, ByVal noInfoMsgsToShow As Integer, ByVal noWarnMsgsToShow As Integer, ByVal noFailureMsgsToShow As Integer, ByVal ShowFailureAsWarning As Boolean)
        Dim shownInfoMsgs As Integer = 0
        Dim shownWarnMsgs As Integer = 0
        Dim shownFailureMsgs As Integer = 0
        If result.Messages.Count > 0 Then
            For index As Integer = 0 To result.Messages.Count - 1
                If Not String.IsNullOrEmpty(result.Messages(index).DisplayText) Then
                    Select Case result.Messages.Item(index).Severity
                        Case SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.ErrorResult
                            If shownFailureMsgs < noFailureMsgsToShow Then
                                If ShowFailureAsWarning Then
                                    ShowWarning(result.Messages.Item(index).DisplayText)
                                Else
                                    ShowError(result.Messages.Item(index).DisplayText)
                                End If
                                shownFailureMsgs += 1
                            End If
                        Case SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.WarningResult
                            If shownWarnMsgs < noWarnMsgsToShow Then
                                ShowWarning(result.Messages.Item(index).DisplayText)
                                shownWarnMsgs += 1
                            End If
                        Case SyraNor.Quotes.QuariNia.Validation.ErrorSeverity.InformationalResult
                            If shownInfoMsgs < noInfoMsgsToShow Then
                                ShowInfo(result.Messages.Item(index).DisplayText)
                                shownInfoMsgs += 1
                            End If
                        Case Else
                            'Do Nothing
                    End Select
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds resource strings named after the combo, key prefix plus 0, 1, 2 and so on, such as
    ''' "cmbTitle0" and "cmbTitle1", until a key is missing or empty.
    ''' </summary>
    Public Sub FillComboBox(ByVal comboBox As System.Windows.Forms.ComboBox, ByVal resourceManager As System.Resources.ResourceManager)
        Dim index As Short = 0
        Dim comboText As String = String.Empty

        comboText = resourceManager.GetString(comboBox.Name & index)
        While Not String.IsNullOrEmpty(comboText)
            ' Items already in the combo are kept, so calling twice lists the entries twice.
            comboBox.Items.Add(comboText)
            index += 1
            comboText = resourceManager.GetString(comboBox.Name & index)
        End While
    End Sub
    ''' <summary>
    ''' Uses OverWriteName as the key prefix instead of the combo name, so several combos can share
    ''' one list of resource strings.
    ''' </summary>
    Public Sub FillComboBox(ByVal comboBox As System.Windows.Forms.ComboBox, ByVal resourceManager As System.Resources.ResourceManager, ByVal OverWriteName As String)
        Dim index As Short = 0
        Dim comboText As String = String.Empty

        comboText = resourceManager.GetString(OverWriteName & index)
        While Not String.IsNullOrEmpty(comboText)
            comboBox.Items.Add(comboText)
            index += 1
            comboText = resourceManager.GetString(OverWriteName & index)
        End While
    End Sub

    ''' <summary>
    ''' Empties text boxes that are not visible on the tab page, directly on it, inside its group
    ''' boxes and inside group boxes nested one level further.
    ''' </summary>
    Public Sub ClearHiddenTextBoxes(ByVal tbp As System.Windows.Forms.TabPage)
        For Each ctl As System.Windows.Forms.Control In tbp.Controls
            If TypeOf ctl Is System.Windows.Forms.TextBox Then
                ' Visible also reads false when any parent is hidden, so on a page that is not
                ' currently displayed every text box found counts as hidden and is cleared.
                If (ctl.Visible = False) Then ctl.Text = String.Empty
            ElseIf TypeOf ctl Is System.Windows.Forms.GroupBox Then
                For Each ctlChild As System.Windows.Forms.Control In ctl.Controls
                    If TypeOf ctlChild Is System.Windows.Forms.GroupBox Then
                        If (TypeOf ctlChild Is System.Windows.Forms.TextBox And ctlChild.Visible = False) Then
                            ctlChild.Text = String.Empty
                        End If
                        For Each ctlChildsChild As System.Windows.Forms.Control In ctlChild.Controls
                            If (TypeOf ctlChildsChild Is System.Windows.Forms.TextBox And ctlChildsChild.Visible = False) Then
                                ctlChildsChild.Text = String.Empty
                            End If
                        Next
                    Else
                        If (TypeOf ctlChild Is System.Windows.Forms.TextBox And ctlChild.Visible = False) Then
                            ctlChild.Text = String.Empty
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same clearing for a form, but only down to text boxes directly inside top-level group boxes.
    ''' </summary>
    Public Sub ClearHiddenTextBoxes(ByVal form As System.Windows.Forms.Form)
        For Each ctl As System.Windows.Forms.Control In form.Controls
            If TypeOf ctl Is System.Windows.Forms.TextBox Then
                If (ctl.Visible = False) Then ctl.Text = String.Empty
            ElseIf TypeOf ctl Is System.Windows.Forms.GroupBox Then
                For Each ctlChild As System.Windows.Forms.Control In ctl.Controls
                    If (TypeOf ctlChild Is System.Windows.Forms.TextBox And ctlChild.Visible = False) Then
                        ctlChild.Text = String.Empty
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sends the quote and broker to the online service and opens the returned link; the result
    ''' holds the retrieval code first and the link second.
    ''' </summary>
    Public Function TransferQuoteToOnline(ByVal quote As SyraNor.Quotes.QuariNia.Interfaces.IQuote, ByVal broker As SyraNor.Quotes.QuariNia.Contacts.Broker) As String()
        Dim client As SyraNorClient
        Dim field As frmLANSettings = New frmLANSettings
        ' Proxy details come from the LAN settings form; a user name switches to the overload that
        ' also passes credentials.
        Dim proxySettings As ProxySettings = field.GetProxySettings()
        If proxySettings.IsProxyServer Then
            If Not String.IsNullOrEmpty(proxySettings.ProxyUser) Then
                ' The proxy address is passed as a single "host:port" string.
                client = New ClientConfiguration().WithProxy(String.Concat(New Object() {proxySettings.ProxyIP, ":", proxySettings.ProxyPort}), proxySettings.ProxyUser, proxySettings.ProxyPassword).Build()
            Else
                client = New ClientConfiguration().WithProxy(String.Concat(proxySettings.ProxyIP, ":", proxySettings.ProxyPort)).Build()
            End If
        Else
            client = New ClientConfiguration().Build()
        End If
        ' The first argument is a fixed source name sent with the request.
        Dim message As ClientLinkResponse = client.GetClientLink("Berechnungssoftware", quote, broker, Nothing)
        SystemToProcessFile(message.ClientLinkUrl)
        ' The calling thread is blocked for five seconds before the retrieval code is placed on
        ' the clipboard.
        System.Threading.Thread.Sleep(5000)
        ' Clipboard.SetText throws for a null or empty string, so a response without a retrieval
        ' code ends here with an exception.
        System.Windows.Forms.Clipboard.SetText(message.RetrievalCode)
        Return New String() {message.RetrievalCode, message.ClientLinkUrl}
    End Function

    ''' <summary>
    ''' Reads the client link environment from configuration as a number from 0 to 5; anything else,
    ''' including a missing key, gives Production.
    ''' </summary>
    Private Function GetClientLinkEnvironment() As SyraNor.Client.ClientLink.Environment
        Dim clientEnvironment As SyraNor.Client.ClientLink.Environment = SyraNor.Client.ClientLink.Environment.Production
        Dim unparsedValue As String = System.Configuration.ConfigurationManager.AppSettings("ClientLinkEnvironment")
        If (Not String.IsNullOrEmpty(unparsedValue) And IsNumeric(unparsedValue)) Then
            If (SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(unparsedValue) >= 0 And SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(unparsedValue) <= 5) Then
                ' The integer is assigned straight to the enumeration, so "3" selects the member
                ' whose value is 3.
                clientEnvironment = SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(unparsedValue)
            End If
        End If
        Return clientEnvironment
    End Function

    ''' <summary>
    ''' Completed years between birthday and commencement: with birthday month 6 day 15,
    ''' commencement month 6 day 10 and a year gap of 40, the month difference 0 and day difference
    ''' -5 give 39.
    ''' </summary>
    Private Function GetAgeAtCommencement(ByVal Birthday As Date, ByVal CommenceDate As Date) As Integer

        Dim mon As Integer = CommenceDate.Month - Birthday.Month
        Dim days As Integer = CommenceDate.Day - Birthday.Day
        Dim years As Integer = CommenceDate.Year - Birthday.Year

        If (mon < 0) Then 'If (born) month has not passed this year,
            years = years - 1 ' subtract 1 from userage to get age
        ElseIf mon = 0 Then
            If days < 0 Then ' If (born) month is this month and (born) day has not passed this month,
                years = years - 1 ' subtract 1 from userage to get age
            End If
        End If

        Return years
    End Function

    ''' <summary>
    ''' Gets the configuration settings from the .config file
    ''' </summary>
    Public Function GetConfigSettings() As SyraNor.Quotes.QuariNia.Settings.ConfigSettings

        ' A new settings object is built on each call, so changes made by one caller do not reach
        ' another.
        Dim lConfigSettings As New SyraNor.Quotes.QuariNia.Settings.ConfigSettings

        ' Business rules and recalculation are switched on for every settings object created here.
        lConfigSettings.ApplyBusinessRules = True
        lConfigSettings.IsRecalculating = True

        'get base path and rates database name
        lConfigSettings.RatesDatabaseFile = Replace(GetType(modSharedFunctionality).Assembly.Location, GetType(modSharedFunctionality).Assembly.ManifestModule.Name, String.Empty) & ConfigurationManager.AppSettings("RatesDatabaseFile")

        'get full db path
        lConfigSettings.RatesDatabaseFile = ConfigurationManager.AppSettings("RatesDatabaseFile")

        Return lConfigSettings

    End Function

    ''' <summary>
    ''' Sets the print options
    ''' </summary>
    Friend Sub UpdatePrintOptions(ByVal printOptions As SyraNor.Quotes.QuariNia.Printing.PrintOptions)
        ' The preview flag chooses the output type, and the change is made on the object passed
        ' in.
        If (printOptions.PrintPreview) Then
            printOptions.OutputType = SyraNor.Quotes.QuariNia.Printing.OutputType.PreviewWindow
        Else
            printOptions.OutputType = SyraNor.Quotes.QuariNia.Printing.OutputType.PrintJob
        End If
    End Sub

    ''' <summary>
    ''' Mathematically in vb.net, Math.Round returns the rounded number to the nearest even number aka Banker's rounding.
    ''' SyraNor wants to round away from zero. This function has been implemented to overcome this.
    ''' </summary>
    Public Function PremiumRound(ByVal premium As Double) As Double
        ' Rounds to cents away from zero, so 2.347 becomes 2.35 and -2.347 becomes -2.35.
        Dim rounded As Double = System.Math.Round(premium, 2, MidpointRounding.AwayFromZero)

        ' Rounding to two places moves a value by at most half a cent, so this branch is taken
        ' only when the rounding raised the value by that full half cent, and one cent is then
        ' taken off again.
        If ((rounded * 1000) - (premium * 1000) >= 5) Then
            rounded = rounded - 0.01
        End If
        Return rounded
    End Function

End Module
