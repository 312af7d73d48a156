' Reacts to edits of the cover and loading inputs for both lives on the SKV quote form. Each
' handler does nothing further while SuppressEvents is set. Text handlers accept only text that
' IsNumeric approves and blank the box otherwise. Accepted percentages and year counts go to
' ValueChanged with a per-field number, while selector and amount changes call
' ClearCalculationOutput(True) and, for selectors, CheckPolicyRiders. The two Validating handlers
' reformat a sum assured, check it with the SKV_Rules method for that life against
' GetQuoteInput(), and hold focus in the box while the check fails.
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.UI.BaseClasses

Namespace Products.SKV
Partial Friend Class FrmSKV
	Inherits QuoteForm

    ''' <summary>
    ''' For the second life's selector, the call order is: clear the output, recheck riders, call
    ''' RefreshCDBSecondLife with Nothing, and only then, in IRE01 mode, call ShowCorrectRatings.
    ''' </summary>
    Private Sub cmbLife2LLDB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLife2LLDB.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ClearCalculationOutput(True)
        CheckPolicyRiders()
      RefreshCDBSecondLife(Nothing)
      If AppMode = "IRE01" Then ShowCorrectRatings()
    End Sub

    ''' <summary>
    ''' One handler serves both lives' CDB sum assured boxes, and the sender cast tells it which box
    ''' changed.
    ''' </summary>
    Private Sub ctlCDBAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2SumAssuredCDB.TextChanged, txtLife1SumAssuredCDB.TextChanged
        Dim txt As TextBox = eventSender
        If SuppressEvents Then Exit Sub
        If IsNumeric(txt.Text) Then
            ClearCalculationOutput(True)
               If AppMode = "IRE01" Then ShowCorrectRatings()
        Else
            ' Blanking the text raises TextChanged again with an empty string, which IsNumeric
            ' rejects, so the re-entry takes this same branch.
            txt.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife1SumAssuredCDB_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife1SumAssuredCDB.Validating
        If SuppressEvents Then Exit Sub
        ' The box is reformatted before the quote input is gathered for the rule check, so the
        ' check runs after reformatting.
        DisplayMoneyMode(txtLife1SumAssuredCDB, DisplayType.AsDouble, True)
        Dim bkResult As SyraNor.Quotes.QuariNia.Validation.ValidationResult
        bkResult = TalriLia.Products.SKV.SKV_Rules.IsValid_Life1SumAssuredCDB(GetQuoteInput())
        Call ShowResult(bkResult)
        ' On failure, the text is cleared before Cancel is set, so the next attempt to leave the
        ' box validates an empty entry.
        If Not bkResult.IsValid Then
            txtLife1SumAssuredCDB.Text = String.Empty
            txtLife1SumAssuredCDB.Focus()
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the first life's Validating handler, using the second life's
    ''' rule.
    ''' </summary>
    Private Sub txtLife2SumAssuredCDB_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife2SumAssuredCDB.Validating
        If SuppressEvents Then Exit Sub
        DisplayMoneyMode(txtLife2SumAssuredCDB, DisplayType.AsDouble, True)
        Dim bkResult As SyraNor.Quotes.QuariNia.Validation.ValidationResult
        bkResult = TalriLia.Products.SKV.SKV_Rules.IsValid_Life2SumAssuredCDB(GetQuoteInput())
        Call ShowResult(bkResult)
        If Not bkResult.IsValid Then
            txtLife2SumAssuredCDB.Text = String.Empty
            txtLife2SumAssuredCDB.Focus()
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both lives' CDB selectors. Ratings are shown before riders are rechecked,
    ''' which is the reverse of the order in the LLDB handler.
    ''' </summary>
    Private Sub ctlCDB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLife1CDB.SelectedIndexChanged, cmbLife2CDB.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ClearCalculationOutput(True)
        If AppMode = "IRE01" Then ShowCorrectRatings()


        CheckPolicyRiders()
    End Sub

    Private Sub cmbLife1WOP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLife1WOP.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ClearCalculationOutput(True)
      ' In IRE01 mode, changing this selection also wipes any typed WOP percentage.
      ' txtLife1WOPPercent_TextChanged then sees the empty text as non-numeric and leaves it
      ' blank.
      If AppMode = "IRE01" Then
         ShowCorrectRatings()
         txtLife1WOPPercent.Text = String.Empty
      End If
      CheckPolicyRiders()
    End Sub


    Private Sub txtLife1Percent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1Percent.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife1Percent.Text) Then
            ' The number passed to ValueChanged is fixed per field: 450 for this field and the CDB
            ' percentages, 200 for serious illness, 100 for WOP and 10 for year counts.
            ValueChanged(txtLife1Percent, 450)
        Else
            txtLife1Percent.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife2Percent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2Percent.TextChanged
      If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife2Percent.Text) Then
            ValueChanged(txtLife2Percent, 450)
        Else
            txtLife2Percent.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife1PerMille_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1PerMille.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife1PerMille.Text) Then
            ' Values above 25 are rejected, and the years box is cleared and disabled with them.
            ' For example, 30 clears both boxes, while 12 enables the years box.
            If txtLife1PerMille.Text.ToInt32 > 25 Then
                txtLife1PerMille.Text = String.Empty
                txtLife1MillYears.Text = String.Empty
                txtLife1MillYears.Enabled = False
            Else
                txtLife1MillYears.Enabled = True
            End If

            ' The zero test comes after the range test, so 0 first passes the range test and
            ' enables the years box, and this step then clears and disables it again.
            If txtLife1PerMille.Text.ToInt32 = 0 Then
                txtLife1MillYears.Text = String.Empty
                txtLife1MillYears.Enabled = False
            End If
            ClearCalculationOutput(True)
        Else
            txtLife1PerMille.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the first life's per-mille handler, but also switches ReadOnly on the years box
    ''' along with Enabled.
    ''' </summary>
    Private Sub txtLife2PerMille_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2PerMille.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife2PerMille.Text) Then
            If txtLife2PerMille.Text.ToInt32 > 25 Then
                txtLife2PerMille.Text = String.Empty
                txtLife2MillYears.Text = String.Empty
                txtLife2MillYears.Enabled = False
            Else
                txtLife2MillYears.Enabled = True
                txtLife2MillYears.ReadOnly = False
            End If

            ' For example, an entry of 0 leaves the years box empty, disabled and read-only,
            ' whereas 5 leaves it enabled and editable.
            If txtLife2PerMille.Text.ToInt32 = 0 Then
                txtLife2MillYears.Text = String.Empty
                txtLife2MillYears.Enabled = False
            txtLife2MillYears.Enabled = False

                txtLife2MillYears.ReadOnly = True
            End If
            ClearCalculationOutput(True)
        Else
            txtLife2PerMille.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Year counts are passed on only when numeric. Clearing the per-mille box above also clears
    ''' this box, which re-enters here with empty text.
    ''' </summary>
    Private Sub txtLife1MillYears_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1MillYears.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife1MillYears.Text) Then
            ValueChanged(txtLife1MillYears, 10)
        Else
            txtLife1MillYears.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife2MillYears_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2MillYears.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife2MillYears.Text) Then
            ValueChanged(txtLife2MillYears, 10)
        Else
            txtLife2MillYears.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Serious illness percentages pass 200 to ValueChanged. The second life's handler below is
    ''' identical apart from its box.
    ''' </summary>
    Private Sub txtLife1SeriousIllnessPercent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1SeriousIllnessPercent.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife1SeriousIllnessPercent.Text) Then
            ValueChanged(txtLife1SeriousIllnessPercent, 200)
        Else
            txtLife1SeriousIllnessPercent.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife2SeriousIllnessPercent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2SeriousIllnessPercent.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife2SeriousIllnessPercent.Text) Then
            ValueChanged(txtLife2SeriousIllnessPercent, 200)
        Else
            txtLife2SeriousIllnessPercent.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' CDB percentages use the same number, 450, as the plain percentage boxes.
    ''' </summary>
    Private Sub txtLife1CDBPercent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1CDBPercent.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife1CDBPercent.Text) Then
            ValueChanged(txtLife1CDBPercent, 450)
        Else
            txtLife1CDBPercent.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife2CDBPercent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2CDBPercent.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife2CDBPercent.Text) Then
            ValueChanged(txtLife2CDBPercent, 450)
        Else
            txtLife2CDBPercent.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Only the first life has a WOP percentage handler in this set. It passes 100 to ValueChanged.
    ''' </summary>
    Private Sub txtLife1WOPPercent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1WOPPercent.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife1WOPPercent.Text) Then
            ValueChanged(txtLife1WOPPercent, 100)
        Else
            txtLife1WOPPercent.Text = String.Empty
        End If
    End Sub

End Class
End Namespace
