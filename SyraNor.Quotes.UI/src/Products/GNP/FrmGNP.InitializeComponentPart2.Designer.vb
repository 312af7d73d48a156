Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  Das Bearbeiten mit dem Code-Editor ist nicht möglich.


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGNP))
        Me.Label20.Size = New System.Drawing.Size(87, 26)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "VALBEREL Carmignac Investissement II"
        Me.plXSKN7.BackColor = System.Drawing.SystemColors.Control
        Me.plXSKN7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN7.Controls.Add(Me.cbXSKN7)
        Me.plXSKN7.Controls.Add(Me.Label13)
        Me.plXSKN7.ForeColor = System.Drawing.Color.Black
        Me.plXSKN7.Location = New System.Drawing.Point(356, 175)
        Me.plXSKN7.Name = "plXSKN7"
        Me.plXSKN7.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN7.TabIndex = 22
        '
        'cbXSKN7
        '
        Me.cbXSKN7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN7.FormattingEnabled = True
        Me.cbXSKN7.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN7.Name = "cbXSKN7"
        Me.cbXSKN7.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN7.TabIndex = 38
        Me.cbXSKN7.Tag = "1174"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 26)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "VALBEREL Carmignac Patrimoine II"
        '
        'plXSKN3
        '
        Me.plXSKN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN3.Controls.Add(Me.cbXSKN3)
        Me.plXSKN3.Controls.Add(Me.Label18)
        Me.plXSKN3.ForeColor = System.Drawing.Color.Black
        Me.plXSKN3.Location = New System.Drawing.Point(182, 212)
        Me.plXSKN3.Name = "plXSKN3"
        Me.plXSKN3.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN3.TabIndex = 25
        '
        'cbXSKN3
        '
        Me.cbXSKN3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN3.FormattingEnabled = True
        Me.cbXSKN3.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN3.Name = "cbXSKN3"
        Me.cbXSKN3.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN3.TabIndex = 36
        Me.cbXSKN3.Tag = "1174"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(109, 29)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "VALBEREL FvS Multiple Opportunities II"
        '
        'plXSK10
        '
        Me.plXSK10.BackColor = System.Drawing.SystemColors.Control
        Me.plXSK10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSK10.Controls.Add(Me.cbXSK10)
        Me.plXSK10.Controls.Add(Me.Label19)
        Me.plXSK10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSK10.ForeColor = System.Drawing.Color.Black
        Me.plXSK10.Location = New System.Drawing.Point(7, 212)
        Me.plXSK10.Name = "plXSK10"
        Me.plXSK10.Size = New System.Drawing.Size(173, 31)
        Me.plXSK10.TabIndex = 24
        '
        'cbXSK10
        '
        Me.cbXSK10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSK10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSK10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSK10.FormattingEnabled = True
        Me.cbXSK10.Location = New System.Drawing.Point(122, 4)
        Me.cbXSK10.Name = "cbXSK10"
        Me.cbXSK10.Size = New System.Drawing.Size(46, 21)
        Me.cbXSK10.TabIndex = 34
        Me.cbXSK10.Tag = "1174"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(3, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(94, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "VALBEREL M&&W Privat II"
        '
        'plXSKN8
        '
        Me.plXSKN8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN8.Controls.Add(Me.cbXSKN8)
        Me.plXSKN8.Controls.Add(Me.Label9)
        Me.plXSKN8.ForeColor = System.Drawing.Color.Black
        Me.plXSKN8.Location = New System.Drawing.Point(531, 175)
        Me.plXSKN8.Name = "plXSKN8"
        Me.plXSKN8.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN8.TabIndex = 23
        '
        'cbXSKN8
        '
        Me.cbXSKN8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN8.FormattingEnabled = True
        Me.cbXSKN8.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN8.Name = "cbXSKN8"
        Me.cbXSKN8.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN8.TabIndex = 26
        Me.cbXSKN8.Tag = "1174"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "VALBEREL Ethna-AKTIV II"
        '
        'plSF_FENTATIA
        '
        Me.plSF_FENTATIA.BackColor = System.Drawing.Color.LightCyan
        Me.plSF_FENTATIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plSF_FENTATIA.Controls.Add(Me.cb_SF_FENTATIA)
        Me.plSF_FENTATIA.Controls.Add(Me.lblSF_FENTATIA)
        Me.plSF_FENTATIA.ForeColor = System.Drawing.Color.Black
        Me.plSF_FENTATIA.Location = New System.Drawing.Point(356, 36)
        Me.plSF_FENTATIA.Name = "plSF_FENTATIA"
        Me.plSF_FENTATIA.Size = New System.Drawing.Size(174, 31)
        Me.plSF_FENTATIA.TabIndex = 58
        '
        'cb_SF_FENTATIA
        '
        Me.cb_SF_FENTATIA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cb_SF_FENTATIA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cb_SF_FENTATIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_SF_FENTATIA.FormattingEnabled = True
        Me.cb_SF_FENTATIA.Location = New System.Drawing.Point(122, 4)
        Me.cb_SF_FENTATIA.Name = "cb_SF_FENTATIA"
        Me.cb_SF_FENTATIA.Size = New System.Drawing.Size(46, 21)
        Me.cb_SF_FENTATIA.TabIndex = 12
        Me.cb_SF_FENTATIA.Tag = "1174"
        '
        'lblSF_FENTATIA
        '
        Me.lblSF_FENTATIA.AutoSize = True
        Me.lblSF_FENTATIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSF_FENTATIA.Location = New System.Drawing.Point(3, 0)
        Me.lblSF_FENTATIA.Name = "lblSF_FENTATIA"
        Me.lblSF_FENTATIA.Size = New System.Drawing.Size(69, 26)
        Me.lblSF_FENTATIA.TabIndex = 0
        Me.lblSF_FENTATIA.Text = "FENTATIA-Fonds " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit Garantien"
        '
        'plXSEIP
        '
        Me.plXSEIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIP.Controls.Add(Me.cbXSEIP)
        Me.plXSEIP.Controls.Add(Me.lblXSEIP)
        Me.plXSEIP.ForeColor = System.Drawing.Color.Black
        Me.plXSEIP.Location = New System.Drawing.Point(358, 212)
        Me.plXSEIP.Name = "plXSEIP"
        Me.plXSEIP.Size = New System.Drawing.Size(174, 31)
        Me.plXSEIP.TabIndex = 26
        '
        'cbXSEIP
        '
        Me.cbXSEIP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEIP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEIP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEIP.FormattingEnabled = True
        Me.cbXSEIP.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEIP.Name = "cbXSEIP"
        Me.cbXSEIP.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEIP.TabIndex = 32
        Me.cbXSEIP.Tag = "1174"
        '
        'lblXSEIP
        '
        Me.lblXSEIP.AutoSize = True
        Me.lblXSEIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIP.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEIP.Name = "lblXSEIP"
        Me.lblXSEIP.Size = New System.Drawing.Size(44, 26)
        Me.lblXSEIP.TabIndex = 0
        Me.lblXSEIP.Text = "Income " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "plus II "
        '
        'plXSGRN
        '
        Me.plXSGRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSGRN.Controls.Add(Me.cbXSGRN)
        Me.plXSGRN.Controls.Add(Me.lblXSGRN)
        Me.plXSGRN.ForeColor = System.Drawing.Color.Black
        Me.plXSGRN.Location = New System.Drawing.Point(182, 464)
        Me.plXSGRN.Name = "plXSGRN"
        Me.plXSGRN.Size = New System.Drawing.Size(174, 31)
        Me.plXSGRN.TabIndex = 40
        '
        'cbXSGRN
        '
        Me.cbXSGRN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSGRN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSGRN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSGRN.FormattingEnabled = True
        Me.cbXSGRN.Location = New System.Drawing.Point(122, 4)
        Me.cbXSGRN.Name = "cbXSGRN"
        Me.cbXSGRN.Size = New System.Drawing.Size(46, 21)
        Me.cbXSGRN.TabIndex = 58
        Me.cbXSGRN.Tag = "1174"
        '
        'lblXSGRN
        '
        Me.lblXSGRN.AutoSize = True
        Me.lblXSGRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSGRN.Location = New System.Drawing.Point(3, 0)
        Me.lblXSGRN.Name = "lblXSGRN"
        Me.lblXSGRN.Size = New System.Drawing.Size(75, 26)
        Me.lblXSGRN.TabIndex = 0
        Me.lblXSGRN.Text = "Aktien Chance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Umwelt II"
        '
        'plXSETH
        '
        Me.plXSETH.BackColor = System.Drawing.SystemColors.Control
        Me.plXSETH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSETH.Controls.Add(Me.cbXSETH)
        Me.plXSETH.Controls.Add(Me.lblXSETH)
        Me.plXSETH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSETH.ForeColor = System.Drawing.Color.Black
        Me.plXSETH.Location = New System.Drawing.Point(7, 464)
        Me.plXSETH.Name = "plXSETH"
        Me.plXSETH.Size = New System.Drawing.Size(174, 31)
        Me.plXSETH.TabIndex = 39
        '
        'cbXSETH
        '
        Me.cbXSETH.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSETH.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSETH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSETH.FormattingEnabled = True
        Me.cbXSETH.Location = New System.Drawing.Point(122, 4)
        Me.cbXSETH.Name = "cbXSETH"
        Me.cbXSETH.Size = New System.Drawing.Size(46, 21)
        Me.cbXSETH.TabIndex = 56
        Me.cbXSETH.Tag = "1174"
        '
        'lblXSETH
        '
        Me.lblXSETH.AutoSize = True
        Me.lblXSETH.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSETH.ForeColor = System.Drawing.Color.Black
        Me.lblXSETH.Location = New System.Drawing.Point(3, 0)
        Me.lblXSETH.Name = "lblXSETH"
        Me.lblXSETH.Size = New System.Drawing.Size(85, 26)
        Me.lblXSETH.TabIndex = 0
        Me.lblXSETH.Text = "Aktien Chance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verantwortung II"
        '
        'plXSKN4
        '
        Me.plXSKN4.BackColor = System.Drawing.SystemColors.Control
        Me.plXSKN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN4.Controls.Add(Me.cbXSKN4)
        Me.plXSKN4.Controls.Add(Me.lblXSKN4)
        Me.plXSKN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSKN4.ForeColor = System.Drawing.Color.Black
        Me.plXSKN4.Location = New System.Drawing.Point(5, 399)
        Me.plXSKN4.Name = "plXSKN4"
        Me.plXSKN4.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN4.TabIndex = 38
        '
        'cbXSKN4
        '
        Me.cbXSKN4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN4.FormattingEnabled = True
        Me.cbXSKN4.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN4.Name = "cbXSKN4"
        Me.cbXSKN4.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN4.TabIndex = 54
        Me.cbXSKN4.Tag = "1174"
        '
        'lblXSKN4
        '
        Me.lblXSKN4.AutoSize = True
        Me.lblXSKN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSKN4.ForeColor = System.Drawing.Color.Black
        Me.lblXSKN4.Location = New System.Drawing.Point(3, 0)
        Me.lblXSKN4.Name = "lblXSKN4"
        Me.lblXSKN4.Size = New System.Drawing.Size(87, 26)
        Me.lblXSKN4.TabIndex = 0
        Me.lblXSKN4.Text = "VALBEREL M&&G Global" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Themes II"
        '
        'plXSDIV
        '
        Me.plXSDIV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSDIV.Controls.Add(Me.cbXSDIV)
        Me.plXSDIV.Controls.Add(Me.lblXSDIV)
        Me.plXSDIV.ForeColor = System.Drawing.Color.Black
        Me.plXSDIV.Location = New System.Drawing.Point(356, 362)
        Me.plXSDIV.Name = "plXSDIV"
        Me.plXSDIV.Size = New System.Drawing.Size(174, 31)
        Me.plXSDIV.TabIndex = 36
        '
        'cbXSDIV
        '
        Me.cbXSDIV.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSDIV.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSDIV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSDIV.FormattingEnabled = True
        Me.cbXSDIV.Location = New System.Drawing.Point(122, 4)
        Me.cbXSDIV.Name = "cbXSDIV"
        Me.cbXSDIV.Size = New System.Drawing.Size(46, 21)
        Me.cbXSDIV.TabIndex = 52
        Me.cbXSDIV.Tag = "1174"
        '
        'lblXSDIV
        '
        Me.lblXSDIV.AutoSize = True
        Me.lblXSDIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSDIV.Location = New System.Drawing.Point(3, 0)
        Me.lblXSDIV.Name = "lblXSDIV"
        Me.lblXSDIV.Size = New System.Drawing.Size(86, 13)
        Me.lblXSDIV.TabIndex = 0
        Me.lblXSDIV.Text = "Dividende plus II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'plXMLEM
        '
        Me.plXMLEM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXMLEM.Controls.Add(Me.cbXMLEM)
        Me.plXMLEM.Controls.Add(Me.lblXMLEM)
        Me.plXMLEM.ForeColor = System.Drawing.Color.Black
        Me.plXMLEM.Location = New System.Drawing.Point(181, 362)
        Me.plXMLEM.Name = "plXMLEM"
        Me.plXMLEM.Size = New System.Drawing.Size(174, 31)
        Me.plXMLEM.TabIndex = 35
        '
        'cbXMLEM
        '
        Me.cbXMLEM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXMLEM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXMLEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXMLEM.FormattingEnabled = True
        Me.cbXMLEM.Location = New System.Drawing.Point(122, 4)
        Me.cbXMLEM.Name = "cbXMLEM"
        Me.cbXMLEM.Size = New System.Drawing.Size(46, 21)
        Me.cbXMLEM.TabIndex = 50
        Me.cbXMLEM.Tag = "1174"
        '
        'lblXMLEM
        '
        Me.lblXMLEM.AutoSize = True
        Me.lblXMLEM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXMLEM.Location = New System.Drawing.Point(3, 0)
        Me.lblXMLEM.Name = "lblXMLEM"
        Me.lblXMLEM.Size = New System.Drawing.Size(87, 26)
        Me.lblXMLEM.TabIndex = 0
        Me.lblXMLEM.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zukunftsmärkte II"
        '
        'plXSEIE
        '
        Me.plXSEIE.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEIE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIE.Controls.Add(Me.cbXSEIE)
        Me.plXSEIE.Controls.Add(Me.lblXSEIE)
        Me.plXSEIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEIE.ForeColor = System.Drawing.Color.Black
        Me.plXSEIE.Location = New System.Drawing.Point(6, 362)
        Me.plXSEIE.Name = "plXSEIE"
        Me.plXSEIE.Size = New System.Drawing.Size(174, 31)
        Me.plXSEIE.TabIndex = 34
        '
        'cbXSEIE
        '
        Me.cbXSEIE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEIE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEIE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEIE.FormattingEnabled = True
        Me.cbXSEIE.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEIE.Name = "cbXSEIE"
        Me.cbXSEIE.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEIE.TabIndex = 48
        Me.cbXSEIE.Tag = "1174"
        '
        'lblXSEIE
        '
        Me.lblXSEIE.AutoSize = True
        Me.lblXSEIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIE.ForeColor = System.Drawing.Color.Black
        Me.lblXSEIE.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEIE.Name = "lblXSEIE"
        Me.lblXSEIE.Size = New System.Drawing.Size(74, 26)
        Me.lblXSEIE.TabIndex = 0
        Me.lblXSEIE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "International II"
        '
        'plXINAE
        '
        Me.plXINAE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXINAE.Controls.Add(Me.cbXINAE)
        Me.plXINAE.Controls.Add(Me.lblXINAE)
        Me.plXINAE.ForeColor = System.Drawing.Color.Black
        Me.plXINAE.Location = New System.Drawing.Point(531, 325)
        Me.plXINAE.Name = "plXINAE"
        Me.plXINAE.Size = New System.Drawing.Size(174, 31)
        Me.plXINAE.TabIndex = 33
        '
        'cbXINAE
        '
        Me.cbXINAE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXINAE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXINAE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXINAE.FormattingEnabled = True
        Me.cbXINAE.Location = New System.Drawing.Point(122, 4)
        Me.cbXINAE.Name = "cbXINAE"
        Me.cbXINAE.Size = New System.Drawing.Size(46, 21)
        Me.cbXINAE.TabIndex = 46
        Me.cbXINAE.Tag = "1174"
        '
        'lblXINAE
        '
        Me.lblXINAE.AutoSize = True
        Me.lblXINAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXINAE.Location = New System.Drawing.Point(3, 0)
        Me.lblXINAE.Name = "lblXINAE"
        Me.lblXINAE.Size = New System.Drawing.Size(42, 26)
        Me.lblXINAE.TabIndex = 0
        Me.lblXINAE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Asien II"
        '
        'plXTNUS
        '
        Me.plXTNUS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXTNUS.Controls.Add(Me.cbXTNUS)
        Me.plXTNUS.Controls.Add(Me.lblXTNUS)
        Me.plXTNUS.ForeColor = System.Drawing.Color.Black
        Me.plXTNUS.Location = New System.Drawing.Point(356, 325)
        Me.plXTNUS.Name = "plXTNUS"
        Me.plXTNUS.Size = New System.Drawing.Size(174, 31)
        Me.plXTNUS.TabIndex = 32
        '
        'cbXTNUS
        '
        Me.cbXTNUS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXTNUS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXTNUS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXTNUS.FormattingEnabled = True
        Me.cbXTNUS.Location = New System.Drawing.Point(122, 4)
        Me.cbXTNUS.Name = "cbXTNUS"
        Me.cbXTNUS.Size = New System.Drawing.Size(46, 21)
        Me.cbXTNUS.TabIndex = 44
        Me.cbXTNUS.Tag = "1174"
        '
        'lblXTNUS
        '
        Me.lblXTNUS.AutoSize = True
        Me.lblXTNUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXTNUS.Location = New System.Drawing.Point(3, 0)
        Me.lblXTNUS.Name = "lblXTNUS"
        Me.lblXTNUS.Size = New System.Drawing.Size(39, 26)
        Me.lblXTNUS.TabIndex = 0
        Me.lblXTNUS.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "USA II"
        '
        'plXSSIT
        '
        Me.plXSSIT.BackColor = System.Drawing.SystemColors.Control
        Me.plXSSIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSSIT.Controls.Add(Me.cbXSSIT)
        Me.plXSSIT.Controls.Add(Me.lblXSSIT)
        Me.plXSSIT.ForeColor = System.Drawing.Color.Black
        Me.plXSSIT.Location = New System.Drawing.Point(356, 274)
        Me.plXSSIT.Name = "plXSSIT"
        Me.plXSSIT.Size = New System.Drawing.Size(174, 31)
        Me.plXSSIT.TabIndex = 29
        '
        'cbXSSIT
        '
        Me.cbXSSIT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSSIT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSSIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSSIT.FormattingEnabled = True
        Me.cbXSSIT.Location = New System.Drawing.Point(122, 4)
        Me.cbXSSIT.Name = "cbXSSIT"
        Me.cbXSSIT.Size = New System.Drawing.Size(46, 21)
        Me.cbXSSIT.TabIndex = 38
        Me.cbXSSIT.Tag = "1174"
        '
        'lblXSSIT
        '
        Me.lblXSSIT.AutoSize = True
        Me.lblXSSIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSSIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSSIT.Name = "lblXSSIT"
        Me.lblXSSIT.Size = New System.Drawing.Size(60, 13)
        Me.lblXSSIT.TabIndex = 0
        Me.lblXSSIT.Text = "GB Index II"
        '
        'plXFDEE
        '
        Me.plXFDEE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXFDEE.Controls.Add(Me.cbXFDEE)
        Me.plXFDEE.Controls.Add(Me.lblXFDEE)
        Me.plXFDEE.ForeColor = System.Drawing.Color.Black
        Me.plXFDEE.Location = New System.Drawing.Point(181, 325)
        Me.plXFDEE.Name = "plXFDEE"
        Me.plXFDEE.Size = New System.Drawing.Size(174, 31)
        Me.plXFDEE.TabIndex = 31
        '
        'cbXFDEE
        '
        Me.cbXFDEE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXFDEE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXFDEE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXFDEE.FormattingEnabled = True
        Me.cbXFDEE.Location = New System.Drawing.Point(122, 4)
        Me.cbXFDEE.Name = "cbXFDEE"
        Me.cbXFDEE.Size = New System.Drawing.Size(46, 21)
        Me.cbXFDEE.TabIndex = 42
        Me.cbXFDEE.Tag = "1174"
        '
        'lblXFDEE
        '
        Me.lblXFDEE.AutoSize = True
        Me.lblXFDEE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXFDEE.Location = New System.Drawing.Point(3, 0)
        Me.lblXFDEE.Name = "lblXFDEE"
        Me.lblXFDEE.Size = New System.Drawing.Size(50, 26)
        Me.lblXFDEE.TabIndex = 0
        Me.lblXFDEE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II"
        '
        'plXSEDE
        '
        Me.plXSEDE.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDE.Controls.Add(Me.cbXSEDE)
        Me.plXSEDE.Controls.Add(Me.lblXSEDE)
        Me.plXSEDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDE.ForeColor = System.Drawing.Color.Black
        Me.plXSEDE.Location = New System.Drawing.Point(6, 325)
        Me.plXSEDE.Name = "plXSEDE"
        Me.plXSEDE.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDE.TabIndex = 30
        '
        'cbXSEDE
        '
        Me.cbXSEDE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEDE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEDE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEDE.FormattingEnabled = True
        Me.cbXSEDE.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEDE.Name = "cbXSEDE"
        Me.cbXSEDE.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEDE.TabIndex = 40
        Me.cbXSEDE.Tag = "1174"
        '
        'lblXSEDE
        '
        Me.lblXSEDE.AutoSize = True
        Me.lblXSEDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDE.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDE.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDE.Name = "lblXSEDE"
        Me.lblXSEDE.Size = New System.Drawing.Size(55, 26)
        Me.lblXSEDE.TabIndex = 0
        Me.lblXSEDE.Text = "Deutsche " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aktien II"
        '
        'plXSDIT
        '
        Me.plXSDIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSDIT.Controls.Add(Me.cbXSDIT)
        Me.plXSDIT.Controls.Add(Me.lblXSDIT)
        Me.plXSDIT.ForeColor = System.Drawing.Color.Black
        Me.plXSDIT.Location = New System.Drawing.Point(181, 274)
        Me.plXSDIT.Name = "plXSDIT"
        Me.plXSDIT.Size = New System.Drawing.Size(174, 31)
        Me.plXSDIT.TabIndex = 28
        '
        'cbXSDIT
        '
        Me.cbXSDIT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSDIT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSDIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSDIT.FormattingEnabled = True
        Me.cbXSDIT.Location = New System.Drawing.Point(122, 4)
        Me.cbXSDIT.Name = "cbXSDIT"
        Me.cbXSDIT.Size = New System.Drawing.Size(46, 21)
        Me.cbXSDIT.TabIndex = 36
        Me.cbXSDIT.Tag = "1174"
        '
        'lblXSDIT
        '
        Me.lblXSDIT.AutoSize = True
        Me.lblXSDIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSDIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSDIT.Name = "lblXSDIT"
        Me.lblXSDIT.Size = New System.Drawing.Size(59, 13)
        Me.lblXSDIT.TabIndex = 0
        Me.lblXSDIT.Text = "US Index II"
        '
        'plXSEIT
        '
        Me.plXSEIT.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIT.Controls.Add(Me.cbXSEIT)
        Me.plXSEIT.Controls.Add(Me.lblXSEIT)
        Me.plXSEIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEIT.ForeColor = System.Drawing.Color.Black
        Me.plXSEIT.Location = New System.Drawing.Point(6, 274)
        Me.plXSEIT.Name = "plXSEIT"
        Me.plXSEIT.Size = New System.Drawing.Size(173, 31)
        Me.plXSEIT.TabIndex = 27
        '
        'cbXSEIT
        '
        Me.cbXSEIT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEIT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEIT.FormattingEnabled = True
        Me.cbXSEIT.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEIT.Name = "cbXSEIT"
        Me.cbXSEIT.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEIT.TabIndex = 34
        Me.cbXSEIT.Tag = "1174"
        '
        'lblXSEIT
        '
        Me.lblXSEIT.AutoSize = True
        Me.lblXSEIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIT.ForeColor = System.Drawing.Color.Black
        Me.lblXSEIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSEIT.Name = "lblXSEIT"
        Me.lblXSEIT.Size = New System.Drawing.Size(67, 13)
        Me.lblXSEIT.TabIndex = 0
        Me.lblXSEIT.Text = "Euro Index II"
        '
        'plXSKN5
        '
        Me.plXSKN5.BackColor = System.Drawing.SystemColors.Control
        Me.plXSKN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN5.Controls.Add(Me.cbXSKN5)
        Me.plXSKN5.Controls.Add(Me.lblXSKN5)
        Me.plXSKN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSKN5.ForeColor = System.Drawing.Color.Black
        Me.plXSKN5.Location = New System.Drawing.Point(181, 175)
        Me.plXSKN5.Name = "plXSKN5"
        Me.plXSKN5.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN5.TabIndex = 21
        '
        'cbXSKN5
        '
        Me.cbXSKN5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN5.FormattingEnabled = True
        Me.cbXSKN5.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN5.Name = "cbXSKN5"
        Me.cbXSKN5.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN5.TabIndex = 30
        Me.cbXSKN5.Tag = "1174"
        '
        'lblXSKN5
        '
        Me.lblXSKN5.AutoSize = True
        Me.lblXSKN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSKN5.Location = New System.Drawing.Point(3, 0)
        Me.lblXSKN5.Name = "lblXSKN5"
        Me.lblXSKN5.Size = New System.Drawing.Size(88, 26)
        Me.lblXSKN5.TabIndex = 0
        Me.lblXSKN5.Text = "VALBEREL M&&G" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Optimal Income II"
        '
        'plXUPPB
        '
        Me.plXUPPB.BackColor = System.Drawing.SystemColors.Control
        Me.plXUPPB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXUPPB.Controls.Add(Me.cbXUPPB)
        Me.plXUPPB.Controls.Add(Me.lblXUPPB)
        Me.plXUPPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXUPPB.ForeColor = System.Drawing.Color.Black
        Me.plXUPPB.Location = New System.Drawing.Point(6, 175)
        Me.plXUPPB.Name = "plXUPPB"
        Me.plXUPPB.Size = New System.Drawing.Size(174, 31)
        Me.plXUPPB.TabIndex = 20
        '
        'cbXUPPB
        '
        Me.cbXUPPB.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXUPPB.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXUPPB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXUPPB.FormattingEnabled = True
        Me.cbXUPPB.Location = New System.Drawing.Point(122, 4)
        Me.cbXUPPB.Name = "cbXUPPB"
        Me.cbXUPPB.Size = New System.Drawing.Size(46, 21)
        Me.cbXUPPB.TabIndex = 28
        Me.cbXUPPB.Tag = "1174"
        '
        'lblXUPPB
        '
        Me.lblXUPPB.AutoSize = True
        Me.lblXUPPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXUPPB.ForeColor = System.Drawing.Color.Black
        Me.lblXUPPB.Location = New System.Drawing.Point(3, 0)
        Me.lblXUPPB.Name = "lblXUPPB"
        Me.lblXUPPB.Size = New System.Drawing.Size(62, 26)
        Me.lblXUPPB.TabIndex = 0
        Me.lblXUPPB.Text = "Perspektive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Balance II"
        '
        'plXFTPI
        '
        Me.plXFTPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXFTPI.Controls.Add(Me.cbXFTPI)
        Me.plXFTPI.Controls.Add(Me.lblXFTPI)
        Me.plXFTPI.ForeColor = System.Drawing.Color.Black
        Me.plXFTPI.Location = New System.Drawing.Point(531, 139)
        Me.plXFTPI.Name = "plXFTPI"
        Me.plXFTPI.Size = New System.Drawing.Size(174, 31)
        Me.plXFTPI.TabIndex = 19
        '
        'cbXFTPI
        '
        Me.cbXFTPI.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXFTPI.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXFTPI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXFTPI.FormattingEnabled = True
        Me.cbXFTPI.Location = New System.Drawing.Point(122, 4)
        Me.cbXFTPI.Name = "cbXFTPI"
        Me.cbXFTPI.Size = New System.Drawing.Size(46, 21)
        Me.cbXFTPI.TabIndex = 26
        Me.cbXFTPI.Tag = "1174"
        '
        'lblXFTPI
        '
        Me.lblXFTPI.AutoSize = True
        Me.lblXFTPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXFTPI.Location = New System.Drawing.Point(3, 0)
        Me.lblXFTPI.Name = "lblXFTPI"
        Me.lblXFTPI.Size = New System.Drawing.Size(74, 26)
        Me.lblXFTPI.TabIndex = 0
        Me.lblXFTPI.Text = "Perspektive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "International II"
        '
        'plXSEAM
        '
        Me.plXSEAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEAM.Controls.Add(Me.cbXSEAM)
        Me.plXSEAM.Controls.Add(Me.lblXSEAM)
        Me.plXSEAM.ForeColor = System.Drawing.Color.Black
        Me.plXSEAM.Location = New System.Drawing.Point(356, 139)
        Me.plXSEAM.Name = "plXSEAM"
        Me.plXSEAM.Size = New System.Drawing.Size(174, 31)
        Me.plXSEAM.TabIndex = 18
        '
        'cbXSEAM
        '
        Me.cbXSEAM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEAM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEAM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEAM.FormattingEnabled = True
        Me.cbXSEAM.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEAM.Name = "cbXSEAM"
        Me.cbXSEAM.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEAM.TabIndex = 24
        Me.cbXSEAM.Tag = "1174"
        '
        'lblXSEAM
        '
        Me.lblXSEAM.AutoSize = True
        Me.lblXSEAM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEAM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEAM.Name = "lblXSEAM"
        Me.lblXSEAM.Size = New System.Drawing.Size(92, 13)
        Me.lblXSEAM.TabIndex = 0
        Me.lblXSEAM.Text = "Euro Dynamisch II"
        '
        'plXSEBM
        '
        Me.plXSEBM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEBM.Controls.Add(Me.cbXSEBM)
        Me.plXSEBM.Controls.Add(Me.lblXSEBM)
        Me.plXSEBM.ForeColor = System.Drawing.Color.Black
        Me.plXSEBM.Location = New System.Drawing.Point(181, 139)
        Me.plXSEBM.Name = "plXSEBM"
        Me.plXSEBM.Size = New System.Drawing.Size(174, 31)
        Me.plXSEBM.TabIndex = 17
        '
        'cbXSEBM
        '
        Me.cbXSEBM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEBM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEBM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEBM.FormattingEnabled = True
        Me.cbXSEBM.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEBM.Name = "cbXSEBM"
        Me.cbXSEBM.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEBM.TabIndex = 22
        Me.cbXSEBM.Tag = "1174"
        '
        'lblXSEBM
        '
        Me.lblXSEBM.AutoSize = True
        Me.lblXSEBM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEBM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEBM.Name = "lblXSEBM"
        Me.lblXSEBM.Size = New System.Drawing.Size(103, 13)
        Me.lblXSEBM.TabIndex = 0
        Me.lblXSEBM.Text = "Euro Ausgewogen II"
        '
        'plXSECM
        '
        Me.plXSECM.BackColor = System.Drawing.SystemColors.Control
        Me.plXSECM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSECM.Controls.Add(Me.cbXSECM)
        Me.plXSECM.Controls.Add(Me.lblXSECM)
        Me.plXSECM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSECM.ForeColor = System.Drawing.Color.Black
        Me.plXSECM.Location = New System.Drawing.Point(6, 139)
        Me.plXSECM.Name = "plXSECM"
        Me.plXSECM.Size = New System.Drawing.Size(174, 31)
        Me.plXSECM.TabIndex = 16
        '
        'cbXSECM
        '
        Me.cbXSECM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSECM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSECM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSECM.FormattingEnabled = True
        Me.cbXSECM.Location = New System.Drawing.Point(122, 4)
        Me.cbXSECM.Name = "cbXSECM"
        Me.cbXSECM.Size = New System.Drawing.Size(46, 21)
        Me.cbXSECM.TabIndex = 20
        Me.cbXSECM.Tag = "1174"
        '
        'lblXSECM
        '
        Me.lblXSECM.AutoSize = True
        Me.lblXSECM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSECM.ForeColor = System.Drawing.Color.Black
        Me.lblXSECM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSECM.Name = "lblXSECM"
        Me.lblXSECM.Size = New System.Drawing.Size(107, 26)
        Me.lblXSECM.TabIndex = 0
        Me.lblXSECM.Text = "Euro " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sicherheitsorientiert II"
        '
        'plXJPRD
        '
        Me.plXJPRD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXJPRD.Controls.Add(Me.cbXJPRD)
        Me.plXJPRD.Controls.Add(Me.lblXJPRD)
        Me.plXJPRD.ForeColor = System.Drawing.Color.Black
        Me.plXJPRD.Location = New System.Drawing.Point(356, 88)
        Me.plXJPRD.Name = "plXJPRD"
        Me.plXJPRD.Size = New System.Drawing.Size(174, 31)
        Me.plXJPRD.TabIndex = 15
        '
        'cbXJPRD
        '
        Me.cbXJPRD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXJPRD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXJPRD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXJPRD.FormattingEnabled = True
        Me.cbXJPRD.Location = New System.Drawing.Point(122, 4)
        Me.cbXJPRD.Name = "cbXJPRD"
        Me.cbXJPRD.Size = New System.Drawing.Size(46, 21)
        Me.cbXJPRD.TabIndex = 18
        Me.cbXJPRD.Tag = "1174"
        '
        'lblXJPRD
        '
        Me.lblXJPRD.AutoSize = True
        Me.lblXJPRD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXJPRD.Location = New System.Drawing.Point(3, 0)
        Me.lblXJPRD.Name = "lblXJPRD"
        Me.lblXJPRD.Size = New System.Drawing.Size(67, 26)
        Me.lblXJPRD.TabIndex = 0
        Me.lblXJPRD.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dynamisch II"
        '
        'plXAERA
        '
        Me.plXAERA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXAERA.Controls.Add(Me.cbXAERA)
        Me.plXAERA.Controls.Add(Me.lblXAERA)
        Me.plXAERA.ForeColor = System.Drawing.Color.Black
        Me.plXAERA.Location = New System.Drawing.Point(181, 88)
        Me.plXAERA.Name = "plXAERA"
        Me.plXAERA.Size = New System.Drawing.Size(174, 31)
        Me.plXAERA.TabIndex = 14
        '
        'cbXAERA
        '
        Me.cbXAERA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXAERA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXAERA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXAERA.FormattingEnabled = True
        Me.cbXAERA.Location = New System.Drawing.Point(122, 4)
        Me.cbXAERA.Name = "cbXAERA"
        Me.cbXAERA.Size = New System.Drawing.Size(46, 21)
        Me.cbXAERA.TabIndex = 16
        Me.cbXAERA.Tag = "1174"
        '
        'lblXAERA
        '
        Me.lblXAERA.AutoSize = True
        Me.lblXAERA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXAERA.Location = New System.Drawing.Point(3, 0)
        Me.lblXAERA.Name = "lblXAERA"
        Me.lblXAERA.Size = New System.Drawing.Size(78, 26)
        Me.lblXAERA.TabIndex = 0
        Me.lblXAERA.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ausgewogen II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'plXSEDB
        '
        Me.plXSEDB.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDB.Controls.Add(Me.cbXSEDB)
        Me.plXSEDB.Controls.Add(Me.lblXSEDB)
        Me.plXSEDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDB.ForeColor = System.Drawing.Color.Black
        Me.plXSEDB.Location = New System.Drawing.Point(6, 88)
        Me.plXSEDB.Name = "plXSEDB"
        Me.plXSEDB.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDB.TabIndex = 13
        '
        'cbXSEDB
        '
        Me.cbXSEDB.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEDB.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEDB.FormattingEnabled = True
        Me.cbXSEDB.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEDB.Name = "cbXSEDB"
        Me.cbXSEDB.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEDB.TabIndex = 14
        Me.cbXSEDB.Tag = "1174"
        '
        'lblXSEDB
        '
        Me.lblXSEDB.AutoSize = True
        Me.lblXSEDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDB.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDB.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDB.Name = "lblXSEDB"
        Me.lblXSEDB.Size = New System.Drawing.Size(50, 26)
        Me.lblXSEDB.TabIndex = 0
        Me.lblXSEDB.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'plXSEDD
        '
        Me.plXSEDD.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDD.Controls.Add(Me.cbXSEDD)
        Me.plXSEDD.Controls.Add(Me.lblXSEDD)
        Me.plXSEDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDD.ForeColor = System.Drawing.Color.Black
        Me.plXSEDD.Location = New System.Drawing.Point(6, 35)
        Me.plXSEDD.Name = "plXSEDD"
        Me.plXSEDD.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDD.TabIndex = 9
        '
        'cbXSEDD
        '
        Me.cbXSEDD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEDD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEDD.FormattingEnabled = True
        Me.cbXSEDD.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEDD.Name = "cbXSEDD"
        Me.cbXSEDD.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEDD.TabIndex = 10
        Me.cbXSEDD.Tag = "1174"
        '
        'lblXSEDD
        '
        Me.lblXSEDD.AutoSize = True
        Me.lblXSEDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDD.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDD.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDD.Name = "lblXSEDD"
        Me.lblXSEDD.Size = New System.Drawing.Size(55, 26)
        Me.lblXSEDD.TabIndex = 0
        Me.lblXSEDD.Text = "Geldwerte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(5, 443)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(258, 13)
        Me.Label46.TabIndex = 32
        Me.Label46.Text = "Aktienfonds mit Schwerpunkt Nachhaltigkeit"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(4, 308)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 13)
        Me.Label45.TabIndex = 31
        Me.Label45.Text = "Aktienfonds"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(4, 255)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(71, 13)
        Me.Label43.TabIndex = 30
        Me.Label43.Text = "Indexfonds"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(4, 69)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(79, 13)
        Me.Label41.TabIndex = 28
        Me.Label41.Text = "Rentenfonds"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(4, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(98, 13)
        Me.Label25.TabIndex = 27
        Me.Label25.Text = "Geldmarktfonds"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(4, 122)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 13)
        Me.Label42.TabIndex = 29
        Me.Label42.Text = "Mischfonds"
        '
        'grpAPM
        '
        Me.grpAPM.Controls.Add(Me.Label16)
        Me.grpAPM.Controls.Add(Me.Label15)
        Me.grpAPM.Controls.Add(Me.Label14)
        Me.grpAPM.Controls.Add(Me.Label12)
        Me.grpAPM.Controls.Add(Me.cbApm)
        Me.grpAPM.Controls.Add(Me.cbFentatiaApm)
        Me.grpAPM.Location = New System.Drawing.Point(6, 187)
        Me.grpAPM.Name = "grpAPM"
        Me.grpAPM.Size = New System.Drawing.Size(713, 62)
        Me.grpAPM.TabIndex = 14
        Me.grpAPM.TabStop = False
        Me.grpAPM.Text = "FENTATIA-Fonds mit Automatisches Portfolio Management"
        Me.grpAPM.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(576, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "%"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(220, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "%"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(327, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(182, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Automatisches Portfolio Management"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(86, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "FENTATIA-Fonds:"
        '
        'cbApm
        '
        Me.cbApm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbApm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbApm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbApm.FormattingEnabled = True
        Me.cbApm.Location = New System.Drawing.Point(524, 27)
        Me.cbApm.Name = "cbApm"
        Me.cbApm.Size = New System.Drawing.Size(46, 21)
        Me.cbApm.TabIndex = 1
        '
        'cbFentatiaApm
        '
        Me.cbFentatiaApm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbFentatiaApm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFentatiaApm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFentatiaApm.FormattingEnabled = True
        Me.cbFentatiaApm.Location = New System.Drawing.Point(168, 27)
        Me.cbFentatiaApm.Name = "cbFentatiaApm"
        Me.cbFentatiaApm.Size = New System.Drawing.Size(46, 21)
        Me.cbFentatiaApm.TabIndex = 0
        '
        'grpSingleFundstatus
        '
        Me.grpSingleFundstatus.Controls.Add(Me.Label17)
        Me.grpSingleFundstatus.Controls.Add(Me.cmdResetSingleFunds)
        Me.grpSingleFundstatus.Controls.Add(Me.lblFundsLeft)
        Me.grpSingleFundstatus.Controls.Add(Me.lblFundPercentleft)
        Me.grpSingleFundstatus.Location = New System.Drawing.Point(369, 92)
        Me.grpSingleFundstatus.Name = "grpSingleFundstatus"
        Me.grpSingleFundstatus.Size = New System.Drawing.Size(384, 89)
        Me.grpSingleFundstatus.TabIndex = 13
        Me.grpSingleFundstatus.TabStop = False
        Me.grpSingleFundstatus.Text = "Information zur Fondsauswahl  "
        Me.grpSingleFundstatus.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(167, 13)
        Me.Label17.TabIndex = 60
        Me.Label17.Text = "Mindestanteil pro Fonds sind 5 %. "
        Me.Label17.Visible = False
        '
        'cmdResetSingleFunds
        '
        Me.cmdResetSingleFunds.Location = New System.Drawing.Point(6, 59)
        Me.cmdResetSingleFunds.Name = "cmdResetSingleFunds"
        Me.cmdResetSingleFunds.Size = New System.Drawing.Size(219, 22)
        Me.cmdResetSingleFunds.TabIndex = 59
        Me.cmdResetSingleFunds.Text = "Alle Eingaben zurücksetzen"
        Me.cmdResetSingleFunds.UseVisualStyleBackColor = True
        '
        'lblFundsLeft
        '
        Me.lblFundsLeft.AutoSize = True
        Me.lblFundsLeft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFundsLeft.Location = New System.Drawing.Point(7, 36)
        Me.lblFundsLeft.Name = "lblFundsLeft"
        Me.lblFundsLeft.Size = New System.Drawing.Size(159, 13)
        Me.lblFundsLeft.TabIndex = 37
        Me.lblFundsLeft.Text = "Maximal wählbare Fonds: 0"
        '
        'lblFundPercentleft
        '
        Me.lblFundPercentleft.AutoSize = True
        Me.lblFundPercentleft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFundPercentleft.Location = New System.Drawing.Point(6, 15)
        Me.lblFundPercentleft.Name = "lblFundPercentleft"
        Me.lblFundPercentleft.Size = New System.Drawing.Size(163, 13)
        Me.lblFundPercentleft.TabIndex = 36
        Me.lblFundPercentleft.Text = "Zu vergebener Prozentwert"
        '
        'grpGrowthRates
        '
        Me.grpGrowthRates.Controls.Add(Me.optBrutto)
        Me.grpGrowthRates.Controls.Add(Me.optNetto)
        Me.grpGrowthRates.Controls.Add(Me.cmbFundGrowthGroup)
        Me.grpGrowthRates.Controls.Add(Me.cmbFundGrowthRate)
        Me.grpGrowthRates.Location = New System.Drawing.Point(369, 6)
        Me.grpGrowthRates.Name = "grpGrowthRates"
        Me.grpGrowthRates.Size = New System.Drawing.Size(384, 80)
        Me.grpGrowthRates.TabIndex = 11
        Me.grpGrowthRates.TabStop = False
        '
        'optBrutto
        '
        Me.optBrutto.Location = New System.Drawing.Point(10, 44)
        Me.optBrutto.Name = "optBrutto"
        Me.optBrutto.Size = New System.Drawing.Size(182, 30)
        Me.optBrutto.TabIndex = 43
        Me.optBrutto.Text = "Wertentwicklung (brutto) für Beispielrechnung"
        Me.optBrutto.UseVisualStyleBackColor = True
        '
        'optNetto
        '
        Me.optNetto.Checked = True
        Me.optNetto.Location = New System.Drawing.Point(10, 12)
        Me.optNetto.Name = "optNetto"
        Me.optNetto.Size = New System.Drawing.Size(164, 32)
        Me.optNetto.TabIndex = 42
        Me.optNetto.TabStop = True
        Me.optNetto.Text = "Wertentwicklung (netto) für Beispielrechnung"
        Me.optNetto.UseVisualStyleBackColor = True
        '
        'cmbFundGrowthGroup
        '
        Me.cmbFundGrowthGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbFundGrowthGroup.FormattingEnabled = True
        Me.cmbFundGrowthGroup.Location = New System.Drawing.Point(201, 19)
        Me.cmbFundGrowthGroup.Name = "cmbFundGrowthGroup"
        Me.cmbFundGrowthGroup.Size = New System.Drawing.Size(111, 21)
        Me.cmbFundGrowthGroup.TabIndex = 40
        Me.cmbFundGrowthGroup.Tag = "143"
        '
        'cmbFundGrowthRate
        '
        Me.cmbFundGrowthRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundGrowthRate.Location = New System.Drawing.Point(318, 19)
        Me.cmbFundGrowthRate.Name = "cmbFundGrowthRate"
        Me.cmbFundGrowthRate.Size = New System.Drawing.Size(60, 21)
        Me.cmbFundGrowthRate.TabIndex = 41
        Me.cmbFundGrowthRate.Tag = "116"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdFENTATIA)
        Me.GroupBox1.Controls.Add(Me.rbUWPwithSF)
        Me.GroupBox1.Controls.Add(Me.rbUWPwithAPM)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.rbSF)
        Me.GroupBox1.Controls.Add(Me.rbAPM)
        Me.GroupBox1.Controls.Add(Me.rbFENTATIA)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 175)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'cmdFENTATIA
        '
        Me.cmdFENTATIA.Image = CType(resources.GetObject("cmdFENTATIA.Image"), System.Drawing.Image)
        Me.cmdFENTATIA.Location = New System.Drawing.Point(304, 12)
        Me.cmdFENTATIA.Name = "cmdFENTATIA"
        Me.cmdFENTATIA.Size = New System.Drawing.Size(45, 33)
        Me.cmdFENTATIA.TabIndex = 2
        Me.cmdFENTATIA.UseVisualStyleBackColor = True
        '
        'rbUWPwithSF
        '
        Me.rbUWPwithSF.AutoSize = True
        Me.rbUWPwithSF.Location = New System.Drawing.Point(7, 145)
        Me.rbUWPwithSF.Name = "rbUWPwithSF"
        Me.rbUWPwithSF.Size = New System.Drawing.Size(156, 17)
        Me.rbUWPwithSF.TabIndex = 9
        Me.rbUWPwithSF.Text = "FENTATIA-Fonds mit Einzelfonds"
        Me.rbUWPwithSF.UseVisualStyleBackColor = True
        '
        'rbUWPwithAPM
        '
        Me.rbUWPwithAPM.AutoSize = True
        Me.rbUWPwithAPM.Location = New System.Drawing.Point(6, 122)
        Me.rbUWPwithAPM.Name = "rbUWPwithAPM"
        Me.rbUWPwithAPM.Size = New System.Drawing.Size(280, 17)
        Me.rbUWPwithAPM.TabIndex = 7
        Me.rbUWPwithAPM.Text = "FENTATIA-Fonds mit Automatischem Portfolio Management"
        Me.rbUWPwithAPM.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(328, 21)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Kombination der Investmentbausteine"
        '
        'rbSF
        '
        Me.rbSF.AutoSize = True
        Me.rbSF.Location = New System.Drawing.Point(6, 78)
        Me.rbSF.Name = "rbSF"
        Me.rbSF.Size = New System.Drawing.Size(79, 17)
        Me.rbSF.TabIndex = 5
        Me.rbSF.Text = "Einzelfonds"
        Me.rbSF.UseVisualStyleBackColor = True
        '
        'rbAPM
        '
        Me.rbAPM.AutoSize = True
    End Sub

End Class
End Namespace
