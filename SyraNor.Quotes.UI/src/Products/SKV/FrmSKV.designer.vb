Namespace Products.SKV
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSKV
#Region "Windows Form Designer generated code "
	Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdLifeAssured2NonSmoker As System.Windows.Forms.Button
    Friend WithEvents cmdLifeAssured1NonSmoker As System.Windows.Forms.Button
    Friend WithEvents GrpCobe As System.Windows.Forms.GroupBox
    Friend WithEvents lblCobeName As System.Windows.Forms.Label
#End Region

#Region "Local variables"

    ' Variables added to track if sum assured for CI and CI1G premiums have been manually changed

    Private _CriticalIllness1stLifeIsDirty As Boolean
    Private _CriticalIllness2ndLifeIsDirty As Boolean


    ' Date of birth for validation

    Private _lastValidatedDOB1 As String
    Private _lastValidatedDOB2 As String
    Private _hasDOB1Changed As Boolean
    Private _hasDOB2Changed As Boolean
#End Region

End Class
End Namespace
