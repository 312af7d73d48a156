<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClient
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
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClient))
        Me.tabClient = New System.Windows.Forms.TabControl()
        Me._tabClient_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.cmbAddresse = New System.Windows.Forms.ComboBox()
        Me.lblFirstname = New System.Windows.Forms.Label()
        Me.lblSurname = New System.Windows.Forms.Label()
        Me.lblAddresse = New System.Windows.Forms.Label()
        Me.txtFirstname = New System.Windows.Forms.TextBox()
        Me.txtFirmName = New System.Windows.Forms.TextBox()
        Me.lblFirmName = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.cmdCopyDetails = New System.Windows.Forms.Button()
        Me.lblProposalNo = New System.Windows.Forms.Label()
        Me.lblInsAddresse = New System.Windows.Forms.Label()
        Me.lblInsSurname = New System.Windows.Forms.Label()
        Me.lblInsFirstname = New System.Windows.Forms.Label()
        Me.cmbInsAddresse = New System.Windows.Forms.ComboBox()
        Me.txtInsTitle = New System.Windows.Forms.TextBox()
        Me.txtInsSurname = New System.Windows.Forms.TextBox()
        Me.txtInsFirstname = New System.Windows.Forms.TextBox()
        Me.txtProposalNo = New System.Windows.Forms.TextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.txtPostcode = New System.Windows.Forms.MaskedTextBox()
        Me.lblStreet = New System.Windows.Forms.Label()
        Me.lblPostCode = New System.Windows.Forms.Label()
        Me.lblTown = New System.Windows.Forms.Label()
        Me.txtStreet = New System.Windows.Forms.TextBox()
        Me.txtTown = New System.Windows.Forms.TextBox()
        Me._tabClient_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.cmdCopyDetails2 = New System.Windows.Forms.Button()
        Me.lblProposalNo2 = New System.Windows.Forms.Label()
        Me.lblInsAddresse2 = New System.Windows.Forms.Label()
        Me.lblInsSurname2 = New System.Windows.Forms.Label()
        Me.lblInsFirstname2 = New System.Windows.Forms.Label()
        Me.cmbInsAddresse2 = New System.Windows.Forms.ComboBox()
        Me.txtInsTitle2 = New System.Windows.Forms.TextBox()
        Me.txtInsSurname2 = New System.Windows.Forms.TextBox()
        Me.txtInsFirstname2 = New System.Windows.Forms.TextBox()
        Me.txtProposalNo2 = New System.Windows.Forms.TextBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.txtPostcode2 = New System.Windows.Forms.MaskedTextBox()
        Me.lblStreet2 = New System.Windows.Forms.Label()
        Me.lblPostCode2 = New System.Windows.Forms.Label()
        Me.lblTown2 = New System.Windows.Forms.Label()
        Me.txtStreet2 = New System.Windows.Forms.TextBox()
        Me.txtTown2 = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblFirstname2 = New System.Windows.Forms.Label()
        Me.lblSurname2 = New System.Windows.Forms.Label()
        Me.lblAddresse2 = New System.Windows.Forms.Label()
        Me.lblFirmName2 = New System.Windows.Forms.Label()
        Me.Addresse2 = New System.Windows.Forms.Label()
        Me.Firm2 = New System.Windows.Forms.Label()
        Me.Surname2 = New System.Windows.Forms.Label()
        Me.Firstname2 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabClient.SuspendLayout()
        Me._tabClient_TabPage0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._tabClient_TabPage1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabClient
        '
        Me.tabClient.Controls.Add(Me._tabClient_TabPage0)
        Me.tabClient.Controls.Add(Me._tabClient_TabPage1)
        Me.tabClient.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabClient.Location = New System.Drawing.Point(8, 12)
        Me.tabClient.Name = "tabClient"
        Me.tabClient.SelectedIndex = 0
        Me.tabClient.Size = New System.Drawing.Size(370, 403)
        Me.tabClient.TabIndex = 0
        Me.tabClient.Tag = "5600"
        '
        '_tabClient_TabPage0
        '
        Me._tabClient_TabPage0.Controls.Add(Me.Frame2)
        Me._tabClient_TabPage0.Controls.Add(Me.Frame4)
        Me._tabClient_TabPage0.Controls.Add(Me.Frame3)
        Me._tabClient_TabPage0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._tabClient_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabClient_TabPage0.Name = "_tabClient_TabPage0"
        Me._tabClient_TabPage0.Size = New System.Drawing.Size(362, 377)
        Me._tabClient_TabPage0.TabIndex = 0
        Me._tabClient_TabPage0.Text = "Client Details"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtSurname)
        Me.Frame2.Controls.Add(Me.txtTitle)
        Me.Frame2.Controls.Add(Me.cmbAddresse)
        Me.Frame2.Controls.Add(Me.lblFirstname)
        Me.Frame2.Controls.Add(Me.lblSurname)
        Me.Frame2.Controls.Add(Me.lblAddresse)
        Me.Frame2.Controls.Add(Me.txtFirstname)
        Me.Frame2.Controls.Add(Me.txtFirmName)
        Me.Frame2.Controls.Add(Me.lblFirmName)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Size = New System.Drawing.Size(345, 121)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = "5601"
        Me.Frame2.Text = "Insured Person Details"
        '
        'txtSurname
        '
        Me.txtSurname.Location = New System.Drawing.Point(120, 69)
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Size = New System.Drawing.Size(217, 20)
        Me.txtSurname.TabIndex = 4
        Me.txtSurname.Tag = "121"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(232, 19)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(105, 20)
        Me.txtTitle.TabIndex = 2
        Me.txtTitle.Tag = "130"
        Me.txtTitle.Visible = False
        '
        'cmbAddresse
        '
        Me.cmbAddresse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAddresse.Location = New System.Drawing.Point(120, 19)
        Me.cmbAddresse.Name = "cmbAddresse"
        Me.cmbAddresse.Size = New System.Drawing.Size(105, 21)
        Me.cmbAddresse.TabIndex = 1
        Me.cmbAddresse.Tag = "130"
        '
        'lblFirstname
        '
        Me.lblFirstname.Location = New System.Drawing.Point(8, 48)
        Me.lblFirstname.Name = "lblFirstname"
        Me.lblFirstname.Size = New System.Drawing.Size(105, 17)
        Me.lblFirstname.TabIndex = 4
        Me.lblFirstname.Tag = "5604"
        Me.lblFirstname.Text = "Firstname"
        Me.lblFirstname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSurname
        '
        Me.lblSurname.Location = New System.Drawing.Point(8, 72)
        Me.lblSurname.Name = "lblSurname"
        Me.lblSurname.Size = New System.Drawing.Size(105, 17)
        Me.lblSurname.TabIndex = 6
        Me.lblSurname.Tag = "5616"
        Me.lblSurname.Text = "Surname"
        Me.lblSurname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAddresse
        '
        Me.lblAddresse.Location = New System.Drawing.Point(8, 24)
        Me.lblAddresse.Name = "lblAddresse"
        Me.lblAddresse.Size = New System.Drawing.Size(105, 17)
        Me.lblAddresse.TabIndex = 1
        Me.lblAddresse.Tag = "5602"
        Me.lblAddresse.Text = "Addresse"
        Me.lblAddresse.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFirstname
        '
        Me.txtFirstname.Location = New System.Drawing.Point(120, 46)
        Me.txtFirstname.Name = "txtFirstname"
        Me.txtFirstname.Size = New System.Drawing.Size(217, 20)
        Me.txtFirstname.TabIndex = 3
        Me.txtFirstname.Tag = "120"
        '
        'txtFirmName
        '
        Me.txtFirmName.Location = New System.Drawing.Point(120, 96)
        Me.txtFirmName.Name = "txtFirmName"
        Me.txtFirmName.Size = New System.Drawing.Size(217, 20)
        Me.txtFirmName.TabIndex = 5
        Me.txtFirmName.Tag = "5615"
        Me.txtFirmName.Visible = False
        '
        'lblFirmName
        '
        Me.lblFirmName.Location = New System.Drawing.Point(8, 96)
        Me.lblFirmName.Name = "lblFirmName"
        Me.lblFirmName.Size = New System.Drawing.Size(105, 17)
        Me.lblFirmName.TabIndex = 38
        Me.lblFirmName.Tag = "5615"
        Me.lblFirmName.Text = "FirmName"
        Me.lblFirmName.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFirmName.Visible = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmdCopyDetails)
        Me.Frame4.Controls.Add(Me.lblProposalNo)
        Me.Frame4.Controls.Add(Me.lblInsAddresse)
        Me.Frame4.Controls.Add(Me.lblInsSurname)
        Me.Frame4.Controls.Add(Me.lblInsFirstname)
        Me.Frame4.Controls.Add(Me.cmbInsAddresse)
        Me.Frame4.Controls.Add(Me.txtInsTitle)
        Me.Frame4.Controls.Add(Me.txtInsSurname)
        Me.Frame4.Controls.Add(Me.txtInsFirstname)
        Me.Frame4.Controls.Add(Me.txtProposalNo)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 135)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.Size = New System.Drawing.Size(345, 128)
        Me.Frame4.TabIndex = 6
        Me.Frame4.TabStop = False
        Me.Frame4.Tag = "5610"
        Me.Frame4.Text = "Insured Person Details"
        '
        'cmdCopyDetails
        '
        Me.cmdCopyDetails.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopyDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopyDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopyDetails.Image = CType(resources.GetObject("cmdCopyDetails.Image"), System.Drawing.Image)
        Me.cmdCopyDetails.Location = New System.Drawing.Point(7, 21)
        Me.cmdCopyDetails.Name = "cmdCopyDetails"
        Me.cmdCopyDetails.Size = New System.Drawing.Size(24, 24)
        Me.cmdCopyDetails.TabIndex = 36
        Me.cmdCopyDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCopyDetails.UseVisualStyleBackColor = False
        '
        'lblProposalNo
        '
        Me.lblProposalNo.Location = New System.Drawing.Point(8, 102)
        Me.lblProposalNo.Name = "lblProposalNo"
        Me.lblProposalNo.Size = New System.Drawing.Size(105, 17)
        Me.lblProposalNo.TabIndex = 23
        Me.lblProposalNo.Tag = "5614"
        Me.lblProposalNo.Text = "ProposalNo"
        Me.lblProposalNo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblProposalNo.Visible = False
        '
        'lblInsAddresse
        '
        Me.lblInsAddresse.Location = New System.Drawing.Point(8, 27)
        Me.lblInsAddresse.Name = "lblInsAddresse"
        Me.lblInsAddresse.Size = New System.Drawing.Size(105, 17)
        Me.lblInsAddresse.TabIndex = 16
        Me.lblInsAddresse.Tag = "5611"
        Me.lblInsAddresse.Text = "InsAddresse"
        Me.lblInsAddresse.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInsSurname
        '
        Me.lblInsSurname.Location = New System.Drawing.Point(8, 74)
        Me.lblInsSurname.Name = "lblInsSurname"
        Me.lblInsSurname.Size = New System.Drawing.Size(105, 17)
        Me.lblInsSurname.TabIndex = 21
        Me.lblInsSurname.Tag = "5612"
        Me.lblInsSurname.Text = "InsSurname"
        Me.lblInsSurname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInsFirstname
        '
        Me.lblInsFirstname.Location = New System.Drawing.Point(8, 52)
        Me.lblInsFirstname.Name = "lblInsFirstname"
        Me.lblInsFirstname.Size = New System.Drawing.Size(105, 17)
        Me.lblInsFirstname.TabIndex = 19
        Me.lblInsFirstname.Tag = "5613"
        Me.lblInsFirstname.Text = "InsFirstname"
        Me.lblInsFirstname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbInsAddresse
        '
        Me.cmbInsAddresse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInsAddresse.Location = New System.Drawing.Point(120, 22)
        Me.cmbInsAddresse.Name = "cmbInsAddresse"
        Me.cmbInsAddresse.Size = New System.Drawing.Size(105, 21)
        Me.cmbInsAddresse.TabIndex = 7
        Me.cmbInsAddresse.Tag = "131"
        '
        'txtInsTitle
        '
        Me.txtInsTitle.Location = New System.Drawing.Point(232, 22)
        Me.txtInsTitle.Name = "txtInsTitle"
        Me.txtInsTitle.Size = New System.Drawing.Size(105, 20)
        Me.txtInsTitle.TabIndex = 8
        Me.txtInsTitle.Tag = "131"
        '
        'txtInsSurname
        '
        Me.txtInsSurname.Location = New System.Drawing.Point(120, 73)
        Me.txtInsSurname.Name = "txtInsSurname"
        Me.txtInsSurname.Size = New System.Drawing.Size(217, 20)
        Me.txtInsSurname.TabIndex = 10
        Me.txtInsSurname.Tag = "132"
        '
        'txtInsFirstname
        '
        Me.txtInsFirstname.Location = New System.Drawing.Point(120, 49)
        Me.txtInsFirstname.Name = "txtInsFirstname"
        Me.txtInsFirstname.Size = New System.Drawing.Size(217, 20)
        Me.txtInsFirstname.TabIndex = 9
        Me.txtInsFirstname.Tag = "133"
        '
        'txtProposalNo
        '
        Me.txtProposalNo.Location = New System.Drawing.Point(120, 100)
        Me.txtProposalNo.MaxLength = 8
        Me.txtProposalNo.Name = "txtProposalNo"
        Me.txtProposalNo.Size = New System.Drawing.Size(217, 20)
        Me.txtProposalNo.TabIndex = 11
        Me.txtProposalNo.Tag = "150"
        Me.txtProposalNo.Visible = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txtPostcode)
        Me.Frame3.Controls.Add(Me.lblStreet)
        Me.Frame3.Controls.Add(Me.lblPostCode)
        Me.Frame3.Controls.Add(Me.lblTown)
        Me.Frame3.Controls.Add(Me.txtStreet)
        Me.Frame3.Controls.Add(Me.txtTown)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 270)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Size = New System.Drawing.Size(345, 89)
        Me.Frame3.TabIndex = 12
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = "5605"
        Me.Frame3.Text = "Address"
        '
        'txtPostcode
        '
        Me.txtPostcode.Location = New System.Drawing.Point(120, 38)
        Me.txtPostcode.Mask = "00000"
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.ResetOnSpace = False
        Me.txtPostcode.Size = New System.Drawing.Size(39, 20)
        Me.txtPostcode.TabIndex = 14
        Me.txtPostcode.Tag = "123"
        '
        'lblStreet
        '
        Me.lblStreet.Location = New System.Drawing.Point(8, 16)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(105, 17)
        Me.lblStreet.TabIndex = 9
        Me.lblStreet.Tag = "5607"
        Me.lblStreet.Text = "Street"
        Me.lblStreet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPostCode
        '
        Me.lblPostCode.Location = New System.Drawing.Point(8, 40)
        Me.lblPostCode.Name = "lblPostCode"
        Me.lblPostCode.Size = New System.Drawing.Size(105, 17)
        Me.lblPostCode.TabIndex = 11
        Me.lblPostCode.Tag = "5608"
        Me.lblPostCode.Text = "PostCode"
        Me.lblPostCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTown
        '
        Me.lblTown.Location = New System.Drawing.Point(8, 64)
        Me.lblTown.Name = "lblTown"
        Me.lblTown.Size = New System.Drawing.Size(105, 17)
        Me.lblTown.TabIndex = 13
        Me.lblTown.Tag = "5609"
        Me.lblTown.Text = "Town"
        Me.lblTown.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtStreet
        '
        Me.txtStreet.Location = New System.Drawing.Point(120, 13)
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(217, 20)
        Me.txtStreet.TabIndex = 13
        Me.txtStreet.Tag = "122"
        '
        'txtTown
        '
        Me.txtTown.Location = New System.Drawing.Point(120, 64)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.Size = New System.Drawing.Size(217, 20)
        Me.txtTown.TabIndex = 15
        Me.txtTown.Tag = "124"
        '
        '_tabClient_TabPage1
        '
        Me._tabClient_TabPage1.Controls.Add(Me.Frame6)
        Me._tabClient_TabPage1.Controls.Add(Me.Frame5)
        Me._tabClient_TabPage1.Controls.Add(Me.Frame1)
        Me._tabClient_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._tabClient_TabPage1.Name = "_tabClient_TabPage1"
        Me._tabClient_TabPage1.Size = New System.Drawing.Size(362, 377)
        Me._tabClient_TabPage1.TabIndex = 1
        Me._tabClient_TabPage1.Text = "2nd Clients Details"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cmdCopyDetails2)
        Me.Frame6.Controls.Add(Me.lblProposalNo2)
        Me.Frame6.Controls.Add(Me.lblInsAddresse2)
        Me.Frame6.Controls.Add(Me.lblInsSurname2)
        Me.Frame6.Controls.Add(Me.lblInsFirstname2)
        Me.Frame6.Controls.Add(Me.cmbInsAddresse2)
        Me.Frame6.Controls.Add(Me.txtInsTitle2)
        Me.Frame6.Controls.Add(Me.txtInsSurname2)
        Me.Frame6.Controls.Add(Me.txtInsFirstname2)
        Me.Frame6.Controls.Add(Me.txtProposalNo2)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 135)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.Size = New System.Drawing.Size(345, 129)
        Me.Frame6.TabIndex = 23
        Me.Frame6.TabStop = False
        Me.Frame6.Tag = "5610"
        Me.Frame6.Text = "Insured Person Details"
        '
        'cmdCopyDetails2
        '
        Me.cmdCopyDetails2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopyDetails2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopyDetails2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopyDetails2.Image = CType(resources.GetObject("cmdCopyDetails2.Image"), System.Drawing.Image)
        Me.cmdCopyDetails2.Location = New System.Drawing.Point(7, 21)
        Me.cmdCopyDetails2.Name = "cmdCopyDetails2"
        Me.cmdCopyDetails2.Size = New System.Drawing.Size(24, 24)
        Me.cmdCopyDetails2.TabIndex = 49
        Me.cmdCopyDetails2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCopyDetails2.UseVisualStyleBackColor = False
        '
        'lblProposalNo2
        '
        Me.lblProposalNo2.Location = New System.Drawing.Point(8, 102)
        Me.lblProposalNo2.Name = "lblProposalNo2"
        Me.lblProposalNo2.Size = New System.Drawing.Size(105, 17)
        Me.lblProposalNo2.TabIndex = 50
        Me.lblProposalNo2.Tag = "5614"
        Me.lblProposalNo2.Text = "ProposalNo2"
        Me.lblProposalNo2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblProposalNo2.Visible = False
        '
        'lblInsAddresse2
        '
        Me.lblInsAddresse2.Location = New System.Drawing.Point(8, 27)
        Me.lblInsAddresse2.Name = "lblInsAddresse2"
        Me.lblInsAddresse2.Size = New System.Drawing.Size(105, 17)
        Me.lblInsAddresse2.TabIndex = 51
        Me.lblInsAddresse2.Tag = "5611"
        Me.lblInsAddresse2.Text = "InsAddresse2"
        Me.lblInsAddresse2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInsSurname2
        '
        Me.lblInsSurname2.Location = New System.Drawing.Point(8, 74)
        Me.lblInsSurname2.Name = "lblInsSurname2"
        Me.lblInsSurname2.Size = New System.Drawing.Size(105, 17)
        Me.lblInsSurname2.TabIndex = 52
        Me.lblInsSurname2.Tag = "5612"
        Me.lblInsSurname2.Text = "InsSurname2"
        Me.lblInsSurname2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInsFirstname2
        '
        Me.lblInsFirstname2.Location = New System.Drawing.Point(8, 52)
        Me.lblInsFirstname2.Name = "lblInsFirstname2"
        Me.lblInsFirstname2.Size = New System.Drawing.Size(105, 17)
        Me.lblInsFirstname2.TabIndex = 53
        Me.lblInsFirstname2.Tag = "5613"
        Me.lblInsFirstname2.Text = "InsFirstname2"
        Me.lblInsFirstname2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbInsAddresse2
        '
        Me.cmbInsAddresse2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInsAddresse2.Location = New System.Drawing.Point(120, 22)
        Me.cmbInsAddresse2.Name = "cmbInsAddresse2"
        Me.cmbInsAddresse2.Size = New System.Drawing.Size(105, 21)
        Me.cmbInsAddresse2.TabIndex = 24
        Me.cmbInsAddresse2.Tag = "131"
        '
        'txtInsTitle2
        '
        Me.txtInsTitle2.Location = New System.Drawing.Point(232, 22)
        Me.txtInsTitle2.Name = "txtInsTitle2"
        Me.txtInsTitle2.Size = New System.Drawing.Size(105, 20)
        Me.txtInsTitle2.TabIndex = 25
        Me.txtInsTitle2.Tag = "131"
        '
        'txtInsSurname2
        '
        Me.txtInsSurname2.Location = New System.Drawing.Point(120, 73)
        Me.txtInsSurname2.Name = "txtInsSurname2"
        Me.txtInsSurname2.Size = New System.Drawing.Size(217, 20)
        Me.txtInsSurname2.TabIndex = 27
        Me.txtInsSurname2.Tag = "132"
        '
        'txtInsFirstname2
        '
        Me.txtInsFirstname2.Location = New System.Drawing.Point(120, 49)
        Me.txtInsFirstname2.Name = "txtInsFirstname2"
        Me.txtInsFirstname2.Size = New System.Drawing.Size(217, 20)
        Me.txtInsFirstname2.TabIndex = 26
        Me.txtInsFirstname2.Tag = "133"
        '
        'txtProposalNo2
        '
        Me.txtProposalNo2.Location = New System.Drawing.Point(120, 100)
        Me.txtProposalNo2.MaxLength = 8
        Me.txtProposalNo2.Name = "txtProposalNo2"
        Me.txtProposalNo2.Size = New System.Drawing.Size(217, 20)
        Me.txtProposalNo2.TabIndex = 28
        Me.txtProposalNo2.Tag = "150"
        Me.txtProposalNo2.Visible = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.txtPostcode2)
        Me.Frame5.Controls.Add(Me.lblStreet2)
        Me.Frame5.Controls.Add(Me.lblPostCode2)
        Me.Frame5.Controls.Add(Me.lblTown2)
        Me.Frame5.Controls.Add(Me.txtStreet2)
        Me.Frame5.Controls.Add(Me.txtTown2)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 270)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.Size = New System.Drawing.Size(345, 89)
        Me.Frame5.TabIndex = 29
        Me.Frame5.TabStop = False
        Me.Frame5.Tag = "5605"
        Me.Frame5.Text = "Address"
        '
        'txtPostcode2
        '
        Me.txtPostcode2.Location = New System.Drawing.Point(120, 38)
        Me.txtPostcode2.Mask = "00000"
        Me.txtPostcode2.Name = "txtPostcode2"
        Me.txtPostcode2.Size = New System.Drawing.Size(39, 20)
        Me.txtPostcode2.TabIndex = 31
        Me.txtPostcode2.Tag = "123"
        '
        'lblStreet2
        '
        Me.lblStreet2.Location = New System.Drawing.Point(8, 16)
        Me.lblStreet2.Name = "lblStreet2"
        Me.lblStreet2.Size = New System.Drawing.Size(105, 17)
        Me.lblStreet2.TabIndex = 45
        Me.lblStreet2.Tag = "5607"
        Me.lblStreet2.Text = "Street2"
        Me.lblStreet2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPostCode2
        '
        Me.lblPostCode2.Location = New System.Drawing.Point(8, 40)
        Me.lblPostCode2.Name = "lblPostCode2"
        Me.lblPostCode2.Size = New System.Drawing.Size(105, 17)
        Me.lblPostCode2.TabIndex = 46
        Me.lblPostCode2.Tag = "5608"
        Me.lblPostCode2.Text = "PostCode2"
        Me.lblPostCode2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTown2
        '
        Me.lblTown2.Location = New System.Drawing.Point(8, 64)
        Me.lblTown2.Name = "lblTown2"
        Me.lblTown2.Size = New System.Drawing.Size(105, 17)
        Me.lblTown2.TabIndex = 47
        Me.lblTown2.Tag = "5609"
        Me.lblTown2.Text = "Town2"
        Me.lblTown2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtStreet2
        '
        Me.txtStreet2.Location = New System.Drawing.Point(120, 13)
        Me.txtStreet2.Name = "txtStreet2"
        Me.txtStreet2.Size = New System.Drawing.Size(217, 20)
        Me.txtStreet2.TabIndex = 30
        Me.txtStreet2.Tag = "122"
        '
        'txtTown2
        '
        Me.txtTown2.Location = New System.Drawing.Point(120, 64)
        Me.txtTown2.Name = "txtTown2"
        Me.txtTown2.Size = New System.Drawing.Size(217, 20)
        Me.txtTown2.TabIndex = 32
        Me.txtTown2.Tag = "124"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblFirstname2)
        Me.Frame1.Controls.Add(Me.lblSurname2)
        Me.Frame1.Controls.Add(Me.lblAddresse2)
        Me.Frame1.Controls.Add(Me.lblFirmName2)
        Me.Frame1.Controls.Add(Me.Addresse2)
        Me.Frame1.Controls.Add(Me.Firm2)
        Me.Frame1.Controls.Add(Me.Surname2)
        Me.Frame1.Controls.Add(Me.Firstname2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(345, 121)
        Me.Frame1.TabIndex = 18
        Me.Frame1.TabStop = False
        Me.Frame1.Tag = "5601"
        Me.Frame1.Text = "Insured Person Details"
        '
        'lblFirstname2
        '
        Me.lblFirstname2.Location = New System.Drawing.Point(8, 48)
        Me.lblFirstname2.Name = "lblFirstname2"
        Me.lblFirstname2.Size = New System.Drawing.Size(105, 17)
        Me.lblFirstname2.TabIndex = 40
        Me.lblFirstname2.Tag = "5604"
        Me.lblFirstname2.Text = "Firstname2"
        Me.lblFirstname2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSurname2
        '
        Me.lblSurname2.Location = New System.Drawing.Point(8, 72)
        Me.lblSurname2.Name = "lblSurname2"
        Me.lblSurname2.Size = New System.Drawing.Size(105, 17)
        Me.lblSurname2.TabIndex = 41
        Me.lblSurname2.Tag = "5616"
        Me.lblSurname2.Text = "Surname2"
        Me.lblSurname2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAddresse2
        '
        Me.lblAddresse2.Location = New System.Drawing.Point(8, 24)
        Me.lblAddresse2.Name = "lblAddresse2"
        Me.lblAddresse2.Size = New System.Drawing.Size(105, 17)
        Me.lblAddresse2.TabIndex = 42
        Me.lblAddresse2.Tag = "5602"
        Me.lblAddresse2.Text = "Addresse2"
        Me.lblAddresse2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFirmName2
        '
        Me.lblFirmName2.Location = New System.Drawing.Point(8, 96)
        Me.lblFirmName2.Name = "lblFirmName2"
        Me.lblFirmName2.Size = New System.Drawing.Size(105, 17)
        Me.lblFirmName2.TabIndex = 43
        Me.lblFirmName2.Tag = "5615"
        Me.lblFirmName2.Text = "FirmName2"
        Me.lblFirmName2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFirmName2.Visible = False
        '
        'Addresse2
        '
        Me.Addresse2.BackColor = System.Drawing.SystemColors.Control
        Me.Addresse2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Addresse2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Addresse2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Addresse2.Location = New System.Drawing.Point(120, 24)
        Me.Addresse2.Name = "Addresse2"
        Me.Addresse2.Size = New System.Drawing.Size(105, 17)
        Me.Addresse2.TabIndex = 19
        '
        'Firm2
        '
        Me.Firm2.BackColor = System.Drawing.SystemColors.Control
        Me.Firm2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Firm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Firm2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Firm2.Location = New System.Drawing.Point(120, 96)
        Me.Firm2.Name = "Firm2"
        Me.Firm2.Size = New System.Drawing.Size(217, 17)
        Me.Firm2.TabIndex = 22
        Me.Firm2.Visible = False
        '
        'Surname2
        '
        Me.Surname2.BackColor = System.Drawing.SystemColors.Control
        Me.Surname2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Surname2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Surname2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Surname2.Location = New System.Drawing.Point(120, 72)
        Me.Surname2.Name = "Surname2"
        Me.Surname2.Size = New System.Drawing.Size(217, 17)
        Me.Surname2.TabIndex = 21
        '
        'Firstname2
        '
        Me.Firstname2.BackColor = System.Drawing.SystemColors.Control
        Me.Firstname2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Firstname2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Firstname2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Firstname2.Location = New System.Drawing.Point(120, 48)
        Me.Firstname2.Name = "Firstname2"
        Me.Firstname2.Size = New System.Drawing.Size(217, 17)
        Me.Firstname2.TabIndex = 20
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(297, 421)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Tag = "20"
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(209, 421)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(81, 25)
        Me.cmdOk.TabIndex = 16
        Me.cmdOk.Tag = "10"
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'frmClient
        '
        Me.AcceptButton = Me.cmdOk
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(382, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabClient)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(226, 217)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClient"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "5300"
        Me.Text = "Client Details"
        Me.tabClient.ResumeLayout(False)
        Me._tabClient_TabPage0.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me._tabClient_TabPage1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtSurname As System.Windows.Forms.TextBox
    Public WithEvents txtTitle As System.Windows.Forms.TextBox
    Public WithEvents cmbAddresse As System.Windows.Forms.ComboBox
    Public WithEvents lblFirstname As System.Windows.Forms.Label
    Public WithEvents lblSurname As System.Windows.Forms.Label
    Public WithEvents lblAddresse As System.Windows.Forms.Label
    Public WithEvents txtFirstname As System.Windows.Forms.TextBox
    Public WithEvents txtFirmName As System.Windows.Forms.TextBox
    Public WithEvents lblFirmName As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCopyDetails As System.Windows.Forms.Button
    Public WithEvents lblProposalNo As System.Windows.Forms.Label
    Public WithEvents lblInsAddresse As System.Windows.Forms.Label
    Public WithEvents lblInsSurname As System.Windows.Forms.Label
    Public WithEvents lblInsFirstname As System.Windows.Forms.Label
    Public WithEvents cmbInsAddresse As System.Windows.Forms.ComboBox
    Public WithEvents txtInsTitle As System.Windows.Forms.TextBox
    Public WithEvents txtInsSurname As System.Windows.Forms.TextBox
    Public WithEvents txtInsFirstname As System.Windows.Forms.TextBox
    Public WithEvents txtProposalNo As System.Windows.Forms.TextBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents txtPostcode As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblStreet As System.Windows.Forms.Label
    Public WithEvents lblPostCode As System.Windows.Forms.Label
    Public WithEvents lblTown As System.Windows.Forms.Label
    Public WithEvents txtStreet As System.Windows.Forms.TextBox
    Public WithEvents txtTown As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents _tabClient_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdCopyDetails2 As System.Windows.Forms.Button
    Public WithEvents lblProposalNo2 As System.Windows.Forms.Label
    Public WithEvents lblInsAddresse2 As System.Windows.Forms.Label
    Public WithEvents lblInsSurname2 As System.Windows.Forms.Label
    Public WithEvents lblInsFirstname2 As System.Windows.Forms.Label
    Public WithEvents cmbInsAddresse2 As System.Windows.Forms.ComboBox
    Public WithEvents txtInsTitle2 As System.Windows.Forms.TextBox
    Public WithEvents txtInsSurname2 As System.Windows.Forms.TextBox
    Public WithEvents txtInsFirstname2 As System.Windows.Forms.TextBox
    Public WithEvents txtProposalNo2 As System.Windows.Forms.TextBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents txtPostcode2 As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblStreet2 As System.Windows.Forms.Label
    Public WithEvents lblPostCode2 As System.Windows.Forms.Label
    Public WithEvents lblTown2 As System.Windows.Forms.Label
    Public WithEvents txtStreet2 As System.Windows.Forms.TextBox
    Public WithEvents txtTown2 As System.Windows.Forms.TextBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents lblFirstname2 As System.Windows.Forms.Label
    Public WithEvents lblSurname2 As System.Windows.Forms.Label
    Public WithEvents lblAddresse2 As System.Windows.Forms.Label
    Public WithEvents lblFirmName2 As System.Windows.Forms.Label
    Public WithEvents Addresse2 As System.Windows.Forms.Label
    Public WithEvents Firm2 As System.Windows.Forms.Label
    Public WithEvents Surname2 As System.Windows.Forms.Label
    Public WithEvents Firstname2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _tabClient_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents tabClient As System.Windows.Forms.TabControl
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
#End Region
End Class
