' Drives the main MDI window's sign-on, status bar, quote switching and broker commission menu.
' SignOn stores the broker picked in a modal dialog, and ShowQuote swaps the active quote
' controller before showing its form. The commission methods set visibility, enabled state and
' check marks on a fixed set of commission menu items. BrokerCommissionSelect keeps
' _currentCommission in step with the checked item and forwards the choice to
' _currentQuoteController. ShowBrokerCommissions falls back to VP when the stored option's item is
' hidden and VP is shown.
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts

Partial Class MDIMain
   Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Starts as True and turns False only when the dialog's LastAction is Cancel; any other
    ''' outcome stores the selected broker and refreshes its displayed name, and the Using block
    ''' disposes the dialog either way.
    ''' </summary>
    Public Function SignOn() As Boolean
        SignOn = True
        Using signOnForm As New frmSignOn
            signOnForm.ShowDialog()
            If signOnForm.LastAction = DialogResult.Cancel Then
                SignOn = False
            Else
                _currentBroker = signOnForm.SelectedBroker
                DisplayBrokerName()
            End If
        End Using
    End Function

    Private WithEvents _itmUnderwritingManualGENPrivate_0 As ToolStripMenuItem

    Public ReadOnly Property CurrentBroker() As Broker
        Get
            Return _currentBroker
        End Get
    End Property

#Region " Public Methods "
    Public Sub UpdateStatusMessage(ByVal newMessage As String)
        _StatusBar_Panel1.Text = newMessage
    End Sub

    Public Sub UpdateStatusBusy()
        ' Sets the cursor as well as the text, so each busy call needs a matching
        ' UpdateStatusNormal to restore the default cursor.
        UpdateStatusMessage(_busyStatusMessage)
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
    End Sub

    Public Sub UpdateStatusNormal()
        UpdateStatusMessage(_readyStatusMessage)
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Public Sub ShowQuote(ByVal productId As QuariNia.Enums.Calculator_Types, ByVal quoteId As Integer)

        ' Becomes True only when any open quote or product selection has been cleared; if
        ' CloseQuote returns False, the current quote and menus stay as they are.
        Dim cont As Boolean = False
        'Close the quote if one is open
        If _currentQuoteController Is Nothing Then
            ' The product selection form is only torn down when no quote controller is active.
            If Not _productSelectionForm Is Nothing Then
                'Close and dispose of the form
                _productSelectionForm.Close()
                _productSelectionForm.Dispose()
                _productSelectionForm = Nothing
            End If

            cont = True
        Else
            cont = CloseQuote()
        End If

        If cont Then
            ' The controller must exist before its display name, form and commission calls are
            ' used; SetQuoteOptions and SelectProductMenu run only after its form is shown.
            _currentQuoteController = GetQuoteController(productId)

            lblProductSelected.Text = _currentQuoteController.ProductDisplayName
            lblProductSelected.Visible = True

            _currentQuoteController.ShowQuoteForm(Me, quoteId)

            SetQuoteOptions(True)
            SelectProductMenu(productId)
        End If

    End Sub

    Public Sub ShowBrokerCommissions(ByVal showVP As Boolean, ByVal showNP As Boolean, ByVal showDP As Boolean, ByVal showHP As Boolean, ByVal showKP As Boolean, ByVal showLAP5 As Boolean, ByVal showLAP As Boolean, ByVal showKBP As Boolean, ByVal showSAB As Boolean, ByVal showGroup As Boolean, ByVal showVP78 As Boolean, ByVal showDPLAP As Boolean)
        mnuBrokerCommissionVP.Visible = showVP
        mnuBrokerCommissionNP.Visible = showNP
        mnuBrokerCommissionDP.Visible = showDP
        mnuBrokerCommissionHP.Visible = showHP
        mnuBrokerCommissionKP.Visible = showKP
        mnuBrokerCommissionLAP5.Visible = showLAP5
        mnuBrokerCommissionLAP.Visible = showLAP
        ' The first separator follows the KBP item alone.
        mnuTrailerDash.Visible = showKBP
        mnuBrokerCommissionKBP.Visible = showKBP
        ' Same as showSAB OrElse showGroup, so this separator shows when either item below it is
        ' shown.
        mnuTrailerDash1.Visible = If(showSAB, True, showGroup)
        mnuBrokerCommissionSAB.Visible = showSAB
        mnuBrokerCommissionGroup.Visible = showGroup
        mnuBrokerCommissionVP78.Visible = showVP78
        mnuBrokerCommissionDPLAP.Visible = showDPLAP

        ' Reselects VP when the stored option's item is now hidden and VP is visible. DP counts as
        ' shown if either the DP or the Group item is shown. For example, a stored NP with showNP
        ' False and showVP True selects VP; the same input with showVP False changes nothing.
        If Not ((_currentCommission <> Enums.CommissionOptions.VP OrElse showVP) AndAlso _
           (_currentCommission <> Enums.CommissionOptions.NP OrElse showNP) AndAlso _
           (_currentCommission <> Enums.CommissionOptions.DP OrElse (showDP OrElse showGroup)) AndAlso _
           (_currentCommission <> Enums.CommissionOptions.HP OrElse showHP) AndAlso _
           (_currentCommission <> Enums.CommissionOptions.KP OrElse showKP) AndAlso _
           (_currentCommission <> Enums.CommissionOptions.LAP5A OrElse showLAP5) AndAlso _
           (_currentCommission <> Enums.CommissionOptions.LAP OrElse showLAP) AndAlso _
           (_currentCommission <> Enums.CommissionOptions.SAB OrElse showSAB) AndAlso _
           (_currentCommission <> Enums.CommissionOptions.VP78 OrElse showVP78) AndAlso _
           Not (_currentCommission = Enums.CommissionOptions.DPLAP AndAlso Not showDPLAP)) AndAlso _
           showVP Then
            BrokerCommissionSelect(Enums.CommissionOptions.VP)
        End If
    End Sub

    ''' <summary>
    ''' Both parameters are ignored; this overload only makes the settings menu visible.
    ''' </summary>
    Public Sub BrokerCommissionConfig(ByVal enableParent As Boolean, ByVal productId As QuariNia.Enums.Calculator_Types)
        mnuBrokerCommissionSettings.Visible = True
    End Sub

    Public Sub BrokerCommissionConfig(ByVal enableParent As Boolean)

        If enableParent Then
            mnuBrokerCommissionSettings.Enabled = True
        Else
            ' All-False input hides every commission item; because showVP is False, no reselection
            ' happens.
            ShowBrokerCommissions(False, False, False, False, False, False, False, False, False, False, False, False)
            mnuBrokerCommissionSettings.Enabled = False
        End If

    End Sub

    Public Sub BrokerCommissionEnable(ByVal enableVP As Boolean, ByVal enableNP As Boolean, ByVal enableDP As Boolean, ByVal enableHP As Boolean, _
                                      ByVal enableKP As Boolean, ByVal enableLAP5 As Boolean, ByVal enableLAP As Boolean, ByVal enableKBP As Boolean, ByVal enableSAB As Boolean, _
                                      ByVal enableGroup As Boolean, ByVal enableVP78 As Boolean, ByVal enableDPLap As Boolean)
        mnuBrokerCommissionVP.Enabled = enableVP
        mnuBrokerCommissionNP.Enabled = enableNP
        mnuBrokerCommissionDP.Enabled = enableDP
        mnuBrokerCommissionHP.Enabled = enableHP
        mnuBrokerCommissionKP.Enabled = enableKP
        mnuBrokerCommissionLAP5.Enabled = enableLAP5
        mnuBrokerCommissionLAP.Enabled = enableLAP
        mnuBrokerCommissionKBP.Enabled = enableKBP
        mnuBrokerCommissionSAB.Enabled = enableSAB
        mnuBrokerCommissionGroup.Enabled = enableGroup
        mnuBrokerCommissionVP78.Enabled = enableVP78
        mnuBrokerCommissionDPLAP.Enabled = enableDPLap
    End Sub

    ''' <summary>
    ''' Unchecks eleven items but not KBP, whose check mark is driven separately by isTrailer.
    ''' </summary>
    Public Sub BrokerCommissionSelect(ByVal selectedOptionCode As Enums.CommissionOptions, Optional isTrailer As Boolean? = Nothing)
        mnuBrokerCommissionVP.Checked = False
        mnuBrokerCommissionHP.Checked = False
        mnuBrokerCommissionKP.Checked = False
        mnuBrokerCommissionLAP5.Checked = False
        mnuBrokerCommissionDP.Checked = False
        mnuBrokerCommissionGroup.Checked = False
        mnuBrokerCommissionLAP.Checked = False
        mnuBrokerCommissionNP.Checked = False
        mnuBrokerCommissionSAB.Checked = False
        mnuBrokerCommissionVP78.Checked = False
        mnuBrokerCommissionDPLAP.Checked = False

        ' When isTrailer is Nothing, the KBP check mark keeps its current state.
        If isTrailer.HasValue And isTrailer.HasValue Then
            ' KBP is checked when isTrailer is False and unchecked when it is True.
            If isTrailer = False Then
                mnuBrokerCommissionKBP.Checked = True
            Else
                mnuBrokerCommissionKBP.Checked = False
            End If
        End If

        Select Case selectedOptionCode
            Case Enums.CommissionOptions.VP
                mnuBrokerCommissionVP.Checked = True
            Case Enums.CommissionOptions.HP
                mnuBrokerCommissionHP.Checked = True
            Case Enums.CommissionOptions.KP
                mnuBrokerCommissionKP.Checked = True
            Case Enums.CommissionOptions.LAP5A
                mnuBrokerCommissionLAP5.Checked = True
            Case Enums.CommissionOptions.DP
                ' The DP option checks both the DP and Group items, each only if Available. This
                ' matches ShowBrokerCommissions treating DP as shown through either item.
                If mnuBrokerCommissionDP.Available Then mnuBrokerCommissionDP.Checked = True
                If mnuBrokerCommissionGroup.Available Then mnuBrokerCommissionGroup.Checked = True
            Case Enums.CommissionOptions.LAP
                mnuBrokerCommissionLAP.Checked = True
            Case Enums.CommissionOptions.NP
                mnuBrokerCommissionNP.Checked = True
            Case Enums.CommissionOptions.SAB
                mnuBrokerCommissionSAB.Checked = True
            Case Enums.CommissionOptions.VP78
                mnuBrokerCommissionVP78.Checked = True
            Case Enums.CommissionOptions.DPLAP
                mnuBrokerCommissionDPLAP.Checked = True
        End Select

        ' Stored even when no case matched, which leaves all eleven items unchecked.
        ' ShowBrokerCommissions reads this value later to decide on the VP fallback.
        _currentCommission = selectedOptionCode

        ' Needs an active quote controller; callers such as ShowBrokerCommissions reach here
        ' through the VP fallback, so that path also requires one.
        _currentQuoteController.SetBrokerCommission(selectedOptionCode)
    End Sub


#End Region

End Class
