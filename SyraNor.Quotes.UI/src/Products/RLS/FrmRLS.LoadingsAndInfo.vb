' Handles the RLS quote form's product choice, info buttons, per-mille and percent loading boxes,
' and tab labels. The option button sets ProductId to RLO or RLK and clears the rated output. The
' two tab Enter handlers later read that same ProductId to label each tab. Loading boxes are
' filtered key by key, then checked against RLS_Rules both as the text changes and on Validating;
' a value that passes refreshes the form, and one that fails is reported and wiped. Each info
' button only opens a rich-text help file at a fixed dialog size.
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.Interfaces
Imports System.ComponentModel
Imports SyraNor.Quotes.UI.RTF
Imports SyraNor.Quotes.TalriLia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Validation

Namespace Products.RLS

Partial Friend Class FrmRLS
    Inherits QuoteForm

#Region "Options - each product has it's own specific loading questionnaire"

    ''' <summary>
    ''' Exits while SuppressEvents is set, so code that sets the option buttons itself does not
    ''' switch ProductId or clear results.
    ''' </summary>
    Private Sub optRLO_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRLO.CheckedChanged
        If SuppressEvents = True Then Exit Sub

        ' Only optRLO's checked state decides the product: checked gives RLO and unchecks optRLK,
        ' and unchecked gives RLK.
        If optRLO.Checked Then
            optRLK.Checked = False
            ProductId = Calculator_Types.RLO
        Else
            optRLO.Checked = False
            ProductId = Calculator_Types.RLK
        End If

        ' Output priced for the previous product no longer matches ProductId, so it is cleared
        ' after either branch.
        ClearRatedCalculationOutput()
    End Sub

#End Region ' Options

#Region "Loadings (pricing related)"

    ''' <summary>
    ''' One handler serves the motorcyclist buttons of both lives, and each opens the same
    ''' medium-sized info file.
    ''' </summary>
    Private Sub cmdMotorcyclist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMotorcyclist1.Click, cmdMotorcyclist2.Click
        ShowInfo(RichTextFileNames.Motorcyclist, modEnums.InfoDialogSize.Medium)
    End Sub

#End Region


#Region "Benefit percentage and premium breakdown info"

    Private Sub cmdInfoBenefitBasis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfoBenefitBasis.Click
        ShowInfo(RichTextFileNames.BenefitBase, modEnums.InfoDialogSize.Large)
    End Sub

#End Region

#Region "Help information"

    Private Sub cmdInfoResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfoResults.Click
        ShowInfo(RichTextFileNames.RLSOptions, modEnums.InfoDialogSize.Extra_Large)
    End Sub

#End Region

#Region "Occupation and Smoker"
    Private Sub cmdNonSmoker1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNonSmoker1.Click
        ShowInfo(RichTextFileNames.NonSmoker, modEnums.InfoDialogSize.Small)
    End Sub

    Private Sub cmdNonSmoker2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNonSmoker2.Click
        ShowInfo(RichTextFileNames.NonSmoker, modEnums.InfoDialogSize.Small)
    End Sub
#End Region

#Region "Loading"
    ''' <summary>
    ''' Runs on leaving either life's per-mille box. The box's Name is passed to the rule along with
    ''' its text.
    ''' </summary>
    Private Sub txtPerMilleAddLife_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPerMilleAddLife1.Validating, txtPerMilleAddLife2.Validating
        Dim txtBox As TextBox = DirectCast(eventSender, TextBox)
        Dim val As ValidationResult = RLS_Rules.IsValid_LoadingPerMille(txtBox.Text.ToString, txtBox.Name)

        If val.IsValid = True Then
            RefreshForm(False, False, False)
        Else
            ShowResult(val)
            ' Wiping the text raises TextChanged, which runs the per-mille rule again on the empty
            ' value.
            txtBox.Text = String.Empty
        End If
    End Sub

    Private Sub txtPercentAddLife_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPercentAddLife1.Validating, txtPercentAddLife2.Validating
        Dim txtBox As TextBox = DirectCast(eventSender, TextBox)

        Dim val As ValidationResult = RLS_Rules.IsValid_LoadingPercent(txtBox.Text.ToString, txtBox.Name)

        If val.IsValid = True Then
            RefreshForm(False, False, False)
        Else
            ShowResult(val)
            txtBox.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Shared by all four loading boxes. The key, the current text and the selection are passed so
    ''' NumericCheck can weigh the key against the text and the selected part it would replace.
    ''' Setting Handled drops a rejected character before it reaches the box.
    ''' </summary>
    Private Sub txtLoadings_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPerMilleAddLife1.KeyPress, txtPerMilleAddLife2.KeyPress, txtPercentAddLife1.KeyPress, txtPercentAddLife2.KeyPress
        Dim txt As TextBox = DirectCast(eventSender, TextBox)

        If Not NumericCheck(CStr(eventArgs.KeyChar), txt.Text, False, txt.SelectionLength, txt.SelectionStart) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Percent loadings are checked on every change, not only on leaving the box. Each edit that
    ''' passes refreshes the form, and one that fails clears the box at once.
    ''' </summary>
    Private Sub txtLoadingsPercent_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtPercentAddLife1.TextChanged, txtPercentAddLife2.TextChanged
        Dim txtBox As TextBox = DirectCast(eventSender, TextBox)

        Dim val As ValidationResult = RLS_Rules.IsValid_LoadingPercent(txtBox.Text.ToString, txtBox.Name)

        If val.IsValid = True Then
            RefreshForm(False, False, False)
        Else
            ShowResult(val)
            txtBox.Text = String.Empty
        End If

    End Sub

    Private Sub txtLoadingsPerMille_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtPerMilleAddLife1.TextChanged, txtPerMilleAddLife2.TextChanged
        Dim txtBox As TextBox = DirectCast(eventSender, TextBox)

        Dim val As ValidationResult = RLS_Rules.IsValid_LoadingPerMille(txtBox.Text.ToString, txtBox.Name)

        If val.IsValid = True Then
            RefreshForm(False, False, False)
        Else
            ShowResult(val)
            txtBox.Text = String.Empty
        End If
    End Sub

#End Region

#Region "Tabs"

    ''' <summary>
    ''' The label is refreshed on each entry because the option buttons can change ProductId while
    ''' another tab is shown.
    ''' </summary>
    Private Sub tbpRiskLoadings_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpRiskLoadings.Enter
        lblProductNameRLTab.Text = RLS_Rules.GetProductDisplayName(ProductId)
    End Sub

    Private Sub tbpRiskLoadingsResults_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpRiskLoadingsResults.Enter
        lblProductNameERTab.Text = RLS_Rules.GetProductDisplayName(ProductId)
    End Sub

#End Region

End Class
End Namespace
