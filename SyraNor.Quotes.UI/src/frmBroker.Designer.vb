<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBroker
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents lblStreet As System.Windows.Forms.Label
	Public WithEvents lblPostCode As System.Windows.Forms.Label
	Public WithEvents lblTown As System.Windows.Forms.Label
	Public WithEvents txtStreet As System.Windows.Forms.TextBox
	Public WithEvents txtTown As System.Windows.Forms.TextBox
    Public WithEvents txtPostCode As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtCompLine1 As System.Windows.Forms.TextBox
    Public WithEvents chkViewAll As System.Windows.Forms.CheckBox
    Public WithEvents lblAddresse1 As System.Windows.Forms.Label
	Public WithEvents lblFirstName1 As System.Windows.Forms.Label
	Public WithEvents ctlViewAllClients1 As System.Windows.Forms.Label
    Public WithEvents txtCompLine2 As System.Windows.Forms.TextBox
    Public WithEvents txtFirstName As System.Windows.Forms.TextBox
    Public WithEvents lblSName1 As System.Windows.Forms.Label
    Public WithEvents txtSurName As System.Windows.Forms.TextBox
    Public WithEvents txtTitle As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents chkDisplayBrokerNo As System.Windows.Forms.CheckBox
    Public WithEvents txtTelephone As System.Windows.Forms.TextBox
    Public WithEvents txtMobile As System.Windows.Forms.TextBox
    Public WithEvents txtTelefax As System.Windows.Forms.TextBox
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents txtBrokerNo As System.Windows.Forms.TextBox
    Public WithEvents lblTel As System.Windows.Forms.Label
    Public WithEvents lblMobile As System.Windows.Forms.Label
    Public WithEvents lblFax As System.Windows.Forms.Label
    Public WithEvents lblEmail As System.Windows.Forms.Label
    Public WithEvents lblBroker As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.lblStreet = New System.Windows.Forms.Label
        Me.lblPostCode = New System.Windows.Forms.Label
        Me.lblTown = New System.Windows.Forms.Label
        Me.txtStreet = New System.Windows.Forms.TextBox
        Me.txtTown = New System.Windows.Forms.TextBox
        Me.txtPostCode = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.lblCLine1 = New System.Windows.Forms.Label
        Me.cmbAddresse = New System.Windows.Forms.ComboBox
        Me.txtCompLine1 = New System.Windows.Forms.TextBox
        Me.chkViewAll = New System.Windows.Forms.CheckBox
        Me.lblAddresse1 = New System.Windows.Forms.Label
        Me.lblFirstName1 = New System.Windows.Forms.Label
        Me.ctlViewAllClients1 = New System.Windows.Forms.Label
        Me.txtCompLine2 = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.lblSName1 = New System.Windows.Forms.Label
        Me.txtSurName = New System.Windows.Forms.TextBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkDisplayBrokerNo = New System.Windows.Forms.CheckBox
        Me.txtTelephone = New System.Windows.Forms.TextBox
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.txtTelefax = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtBrokerNo = New System.Windows.Forms.TextBox
        Me.lblTel = New System.Windows.Forms.Label
        Me.lblMobile = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.lblEmail = New System.Windows.Forms.Label
        Me.lblBroker = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.lblStreet)
        Me.Frame3.Controls.Add(Me.lblPostCode)
        Me.Frame3.Controls.Add(Me.lblTown)
        Me.Frame3.Controls.Add(Me.txtStreet)
        Me.Frame3.Controls.Add(Me.txtTown)
        Me.Frame3.Controls.Add(Me.txtPostCode)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 179)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Size = New System.Drawing.Size(345, 89)
        Me.Frame3.TabIndex = 8
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = "4609"
        Me.Frame3.Text = "Address"
        '
        'lblStreet
        '
        Me.lblStreet.Location = New System.Drawing.Point(6, 20)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(110, 17)
        Me.lblStreet.TabIndex = 15
        Me.lblStreet.Tag = "4610"
        Me.lblStreet.Text = "Street"
        Me.lblStreet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPostCode
        '
        Me.lblPostCode.Location = New System.Drawing.Point(6, 44)
        Me.lblPostCode.Name = "lblPostCode"
        Me.lblPostCode.Size = New System.Drawing.Size(110, 17)
        Me.lblPostCode.TabIndex = 17
        Me.lblPostCode.Tag = "4611"
        Me.lblPostCode.Text = "Post Code"
        Me.lblPostCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTown
        '
        Me.lblTown.Location = New System.Drawing.Point(6, 64)
        Me.lblTown.Name = "lblTown"
        Me.lblTown.Size = New System.Drawing.Size(110, 17)
        Me.lblTown.TabIndex = 19
        Me.lblTown.Tag = "4612"
        Me.lblTown.Text = "Town"
        Me.lblTown.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtStreet
        '
        Me.txtStreet.Location = New System.Drawing.Point(120, 16)
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(217, 20)
        Me.txtStreet.TabIndex = 9
        Me.txtStreet.Tag = "122"
        '
        'txtTown
        '
        Me.txtTown.Location = New System.Drawing.Point(120, 64)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.Size = New System.Drawing.Size(217, 20)
        Me.txtTown.TabIndex = 11
        Me.txtTown.Tag = "124"
        '
        'txtPostCode
        '
        Me.txtPostCode.Location = New System.Drawing.Point(120, 40)
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(73, 20)
        Me.txtPostCode.TabIndex = 10
        Me.txtPostCode.Tag = "123"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.lblCLine1)
        Me.Frame2.Controls.Add(Me.cmbAddresse)
        Me.Frame2.Controls.Add(Me.txtCompLine1)
        Me.Frame2.Controls.Add(Me.chkViewAll)
        Me.Frame2.Controls.Add(Me.lblAddresse1)
        Me.Frame2.Controls.Add(Me.lblFirstName1)
        Me.Frame2.Controls.Add(Me.ctlViewAllClients1)
        Me.Frame2.Controls.Add(Me.txtCompLine2)
        Me.Frame2.Controls.Add(Me.txtFirstName)
        Me.Frame2.Controls.Add(Me.lblSName1)
        Me.Frame2.Controls.Add(Me.txtSurName)
        Me.Frame2.Controls.Add(Me.txtTitle)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Size = New System.Drawing.Size(345, 161)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = "4601"
        Me.Frame2.Text = "General"
        '
        'lblCLine1
        '
        Me.lblCLine1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCLine1.Location = New System.Drawing.Point(33, 23)
        Me.lblCLine1.Name = "lblCLine1"
        Me.lblCLine1.Size = New System.Drawing.Size(83, 13)
        Me.lblCLine1.TabIndex = 15
        Me.lblCLine1.Tag = "4602"
        Me.lblCLine1.Text = "Company Line 1"
        Me.lblCLine1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAddresse
        '
        Me.cmbAddresse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAddresse.FormattingEnabled = True
        Me.cmbAddresse.Location = New System.Drawing.Point(120, 65)
        Me.cmbAddresse.Name = "cmbAddresse"
        Me.cmbAddresse.Size = New System.Drawing.Size(100, 21)
        Me.cmbAddresse.TabIndex = 3
        Me.cmbAddresse.Tag = "119"
        '
        'txtCompLine1
        '
        Me.txtCompLine1.Location = New System.Drawing.Point(120, 16)
        Me.txtCompLine1.Name = "txtCompLine1"
        Me.txtCompLine1.Size = New System.Drawing.Size(217, 20)
        Me.txtCompLine1.TabIndex = 1
        Me.txtCompLine1.Tag = "118"
        '
        'chkViewAll
        '
        Me.chkViewAll.BackColor = System.Drawing.SystemColors.Control
        Me.chkViewAll.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkViewAll.Checked = True
        Me.chkViewAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkViewAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViewAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViewAll.Location = New System.Drawing.Point(118, 136)
        Me.chkViewAll.Name = "chkViewAll"
        Me.chkViewAll.Size = New System.Drawing.Size(17, 17)
        Me.chkViewAll.TabIndex = 7
        Me.chkViewAll.Tag = "147"
        Me.chkViewAll.UseVisualStyleBackColor = False
        '
        'lblAddresse1
        '
        Me.lblAddresse1.Location = New System.Drawing.Point(6, 69)
        Me.lblAddresse1.Name = "lblAddresse1"
        Me.lblAddresse1.Size = New System.Drawing.Size(110, 17)
        Me.lblAddresse1.TabIndex = 5
        Me.lblAddresse1.Tag = "4604"
        Me.lblAddresse1.Text = "Title"
        Me.lblAddresse1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFirstName1
        '
        Me.lblFirstName1.Location = New System.Drawing.Point(6, 93)
        Me.lblFirstName1.Name = "lblFirstName1"
        Me.lblFirstName1.Size = New System.Drawing.Size(110, 17)
        Me.lblFirstName1.TabIndex = 8
        Me.lblFirstName1.Tag = "4605"
        Me.lblFirstName1.Text = "First Name"
        Me.lblFirstName1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ctlViewAllClients1
        '
        Me.ctlViewAllClients1.Location = New System.Drawing.Point(3, 136)
        Me.ctlViewAllClients1.Name = "ctlViewAllClients1"
        Me.ctlViewAllClients1.Size = New System.Drawing.Size(115, 17)
        Me.ctlViewAllClients1.TabIndex = 12
        Me.ctlViewAllClients1.Tag = "4608"
        Me.ctlViewAllClients1.Text = "View All Clients"
        Me.ctlViewAllClients1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCompLine2
        '
        Me.txtCompLine2.Location = New System.Drawing.Point(120, 40)
        Me.txtCompLine2.Name = "txtCompLine2"
        Me.txtCompLine2.Size = New System.Drawing.Size(217, 20)
        Me.txtCompLine2.TabIndex = 2
        Me.txtCompLine2.Tag = "118"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(120, 88)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(217, 20)
        Me.txtFirstName.TabIndex = 5
        Me.txtFirstName.Tag = "120"
        '
        'lblSName1
        '
        Me.lblSName1.Location = New System.Drawing.Point(6, 113)
        Me.lblSName1.Name = "lblSName1"
        Me.lblSName1.Size = New System.Drawing.Size(110, 17)
        Me.lblSName1.TabIndex = 10
        Me.lblSName1.Tag = "4607"
        Me.lblSName1.Text = "Surname"
        Me.lblSName1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSurName
        '
        Me.txtSurName.Location = New System.Drawing.Point(120, 112)
        Me.txtSurName.Name = "txtSurName"
        Me.txtSurName.Size = New System.Drawing.Size(217, 20)
        Me.txtSurName.TabIndex = 6
        Me.txtSurName.Tag = "121"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(224, 65)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(113, 20)
        Me.txtTitle.TabIndex = 4
        Me.txtTitle.Tag = "119"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkDisplayBrokerNo)
        Me.Frame1.Controls.Add(Me.txtTelephone)
        Me.Frame1.Controls.Add(Me.txtMobile)
        Me.Frame1.Controls.Add(Me.txtTelefax)
        Me.Frame1.Controls.Add(Me.txtEmail)
        Me.Frame1.Controls.Add(Me.txtBrokerNo)
        Me.Frame1.Controls.Add(Me.lblTel)
        Me.Frame1.Controls.Add(Me.lblMobile)
        Me.Frame1.Controls.Add(Me.lblFax)
        Me.Frame1.Controls.Add(Me.lblEmail)
        Me.Frame1.Controls.Add(Me.lblBroker)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 274)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(345, 137)
        Me.Frame1.TabIndex = 12
        Me.Frame1.TabStop = False
        Me.Frame1.Tag = "4613"
        Me.Frame1.Text = "Phone"
        '
        'chkDisplayBrokerNo
        '
        Me.chkDisplayBrokerNo.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisplayBrokerNo.Checked = True
        Me.chkDisplayBrokerNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayBrokerNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDisplayBrokerNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayBrokerNo.Location = New System.Drawing.Point(320, 115)
        Me.chkDisplayBrokerNo.Name = "chkDisplayBrokerNo"
        Me.chkDisplayBrokerNo.Size = New System.Drawing.Size(17, 17)
        Me.chkDisplayBrokerNo.TabIndex = 18
        Me.chkDisplayBrokerNo.Tag = "148"
        Me.chkDisplayBrokerNo.UseVisualStyleBackColor = False
        '
        'txtTelephone
        '
        Me.txtTelephone.Location = New System.Drawing.Point(120, 16)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(217, 20)
        Me.txtTelephone.TabIndex = 13
        Me.txtTelephone.Tag = "125"
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(120, 40)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(217, 20)
        Me.txtMobile.TabIndex = 14
        Me.txtMobile.Tag = "126"
        '
        'txtTelefax
        '
        Me.txtTelefax.Location = New System.Drawing.Point(120, 64)
        Me.txtTelefax.Name = "txtTelefax"
        Me.txtTelefax.Size = New System.Drawing.Size(217, 20)
        Me.txtTelefax.TabIndex = 15
        Me.txtTelefax.Tag = "127"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(120, 88)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(217, 20)
        Me.txtEmail.TabIndex = 16
        Me.txtEmail.Tag = "128"
        '
        'txtBrokerNo
        '
        Me.txtBrokerNo.Location = New System.Drawing.Point(120, 112)
        Me.txtBrokerNo.Name = "txtBrokerNo"
        Me.txtBrokerNo.Size = New System.Drawing.Size(193, 20)
        Me.txtBrokerNo.TabIndex = 17
        Me.txtBrokerNo.Tag = "129"
        '
        'lblTel
        '
        Me.lblTel.Location = New System.Drawing.Point(6, 19)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(110, 17)
        Me.lblTel.TabIndex = 22
        Me.lblTel.Tag = "4614"
        Me.lblTel.Text = "Telephone No"
        Me.lblTel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMobile
        '
        Me.lblMobile.Location = New System.Drawing.Point(6, 44)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(110, 17)
        Me.lblMobile.TabIndex = 24
        Me.lblMobile.Tag = "4615"
        Me.lblMobile.Text = "Mobile"
        Me.lblMobile.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFax
        '
        Me.lblFax.Location = New System.Drawing.Point(6, 67)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(110, 17)
        Me.lblFax.TabIndex = 26
        Me.lblFax.Tag = "4616"
        Me.lblFax.Text = "Telefax"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(6, 91)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(110, 17)
        Me.lblEmail.TabIndex = 28
        Me.lblEmail.Tag = "4617"
        Me.lblEmail.Text = "E-mail"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBroker
        '
        Me.lblBroker.Location = New System.Drawing.Point(6, 114)
        Me.lblBroker.Name = "lblBroker"
        Me.lblBroker.Size = New System.Drawing.Size(110, 17)
        Me.lblBroker.TabIndex = 30
        Me.lblBroker.Tag = "4618"
        Me.lblBroker.Text = "Broker No"
        Me.lblBroker.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(276, 417)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Tag = "20"
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(181, 417)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(89, 25)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Tag = "10"
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmBroker
        '
        Me.AcceptButton = Me.cmdOK
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(366, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(298, 175)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBroker"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "4301"
        Me.Text = "Enter Broker Details"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmbAddresse As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblCLine1 As System.Windows.Forms.Label
#End Region
End Class
