Namespace Products.GNR
    Partial Class FrmGNR
        Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            _dobChanged = False
            SuppressEvents = True
            InitializeComponent()
            SuppressEvents = False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
            If Disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(Disposing)
        End Sub

        Private WithEvents chkIsNonSmoker As System.Windows.Forms.CheckBox
        Private WithEvents cmbGender As System.Windows.Forms.ComboBox
        Private WithEvents dtDateofBirth As System.Windows.Forms.MaskedTextBox
        Private WithEvents lblGender As System.Windows.Forms.Label
        Private WithEvents lblNonSmoker As System.Windows.Forms.Label
        Private WithEvents lblAgeLast As System.Windows.Forms.Label
        Private WithEvents lblDisplayAgeAtCommencement As System.Windows.Forms.Label
        Private WithEvents lblDateofBirth As System.Windows.Forms.Label
        Private WithEvents fmePersonalDetails As System.Windows.Forms.GroupBox
        Private WithEvents dtPolicyStartDate As System.Windows.Forms.MaskedTextBox
        Private WithEvents lblPolicyStartDate As System.Windows.Forms.Label
        Private WithEvents fmeCommonData As System.Windows.Forms.GroupBox
        Private WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
        Private WithEvents cmbWaiverOfPremium As System.Windows.Forms.ComboBox
        Private WithEvents ctlLabel3 As System.Windows.Forms.Label
        Private WithEvents fmeBenefits As System.Windows.Forms.GroupBox
        Private WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
        Private WithEvents _lblLoading_WOP As System.Windows.Forms.Label
        Private WithEvents txtWOP_PercentAdd As System.Windows.Forms.TextBox
        Private WithEvents txtWOP_PerMilleDuration As System.Windows.Forms.TextBox
        Private WithEvents txtWOP_PerMilleAddition As System.Windows.Forms.TextBox
        Private WithEvents lblLoadingsInstructions As System.Windows.Forms.Label
        Private WithEvents freLoadings As System.Windows.Forms.GroupBox
        Private WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
        Private WithEvents lblResultBU As System.Windows.Forms.Label
        Private WithEvents lblValueWOP As System.Windows.Forms.Label
        Private WithEvents fmeResultZusatzoptionen As System.Windows.Forms.GroupBox
        Private WithEvents lblMaturity As System.Windows.Forms.Label
        Private WithEvents lblPremium As System.Windows.Forms.Label
        Private WithEvents lblMonthlyAnn As System.Windows.Forms.Label
        Private WithEvents lblSngPrem As System.Windows.Forms.Label
        Private WithEvents lblGuarMaturity As System.Windows.Forms.Label
        Private WithEvents lblDynamicGesamtrente As System.Windows.Forms.Label
        Private WithEvents lblDynamicGesamtrenteVal As System.Windows.Forms.Label
        Private WithEvents lblGaurMatVal As System.Windows.Forms.Label
        Private WithEvents lblMatVal As System.Windows.Forms.Label
        Private WithEvents lblMonthlyAnnVal As System.Windows.Forms.Label
        Private WithEvents lblPremVal As System.Windows.Forms.Label
        Private WithEvents lblSinglePremAmt As System.Windows.Forms.Label
        Private WithEvents fmeResultFundGrowth As System.Windows.Forms.GroupBox
        Private WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
        Private WithEvents _ctlLoadingLabel_4 As System.Windows.Forms.Label
        Private WithEvents _ctlLoadingLabel_6 As System.Windows.Forms.Label
        Private WithEvents _ctlLoadingLabel_5 As System.Windows.Forms.Label
        Private WithEvents _ctlLoadingLabel_7 As System.Windows.Forms.Label
        Private WithEvents lblResultBUOffer2 As System.Windows.Forms.Label
        Private WithEvents lblGuarMaturityOffer2 As System.Windows.Forms.Label
        Private WithEvents lblDynamicGesamtrenteOffer2 As System.Windows.Forms.Label
        Private WithEvents lblDynamicGesamtrenteValOffer2 As System.Windows.Forms.Label
        Private WithEvents lblGaurMatValOffer2 As System.Windows.Forms.Label
        Private WithEvents lblValueBUOffer2 As System.Windows.Forms.Label
        Private WithEvents _lblLoadingResult_4 As System.Windows.Forms.Label
        Private WithEvents _lblLoadingResult_5 As System.Windows.Forms.Label
        Private WithEvents _lblLoadingResult_6 As System.Windows.Forms.Label
        Private WithEvents _lblLoadingResult_7 As System.Windows.Forms.Label
        Public WithEvents _fmeLoading_ResultFundGrowth_1 As System.Windows.Forms.GroupBox
        Private WithEvents _ctlLoadingLabel_0 As System.Windows.Forms.Label
        Private WithEvents _ctlLoadingLabel_2 As System.Windows.Forms.Label
        Private WithEvents _ctlLoadingLabel_1 As System.Windows.Forms.Label
    End Class
End Namespace
