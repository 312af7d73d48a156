<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRetrieval
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRetrieval))
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblIcon = New System.Windows.Forms.Label()
        Me.cmdRetrievalDetails = New System.Windows.Forms.Button()
        Me.txtRetrieval = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFirst = New System.Windows.Forms.Label()
        Me.lblSecond = New System.Windows.Forms.Label()
        Me.lblThird = New System.Windows.Forms.Label()
        Me.lblFourth = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(417, 259)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(90, 32)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'lblIcon
        '
        Me.lblIcon.Image = CType(resources.GetObject("lblIcon.Image"), System.Drawing.Image)
        Me.lblIcon.Location = New System.Drawing.Point(16, 16)
        Me.lblIcon.Name = "lblIcon"
        Me.lblIcon.Size = New System.Drawing.Size(52, 45)
        Me.lblIcon.TabIndex = 3
        '
        'cmdRetrievalDetails
        '
        Me.cmdRetrievalDetails.Image = CType(resources.GetObject("cmdRetrievalDetails.Image"), System.Drawing.Image)
        Me.cmdRetrievalDetails.Location = New System.Drawing.Point(155, 259)
        Me.cmdRetrievalDetails.Name = "cmdRetrievalDetails"
        Me.cmdRetrievalDetails.Size = New System.Drawing.Size(207, 32)
        Me.cmdRetrievalDetails.TabIndex = 2
        Me.cmdRetrievalDetails.Text = "Link und Passwort speichern"
        Me.cmdRetrievalDetails.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdRetrievalDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdRetrievalDetails.UseVisualStyleBackColor = True
        '
        'txtRetrieval
        '
        Me.txtRetrieval.Location = New System.Drawing.Point(179, 98)
        Me.txtRetrieval.Name = "txtRetrieval"
        Me.txtRetrieval.ReadOnly = True
        Me.txtRetrieval.Size = New System.Drawing.Size(55, 20)
        Me.txtRetrieval.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(106, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Passwort:"
        '
        'lblFirst
        '
        Me.lblFirst.Location = New System.Drawing.Point(106, 20)
        Me.lblFirst.Name = "lblFirst"
        Me.lblFirst.Size = New System.Drawing.Size(470, 23)
        Me.lblFirst.TabIndex = 4
        Me.lblFirst.Text = "Sie wurden zur Online-Berechnungssoftware der SyraNor weitergeleitet. "
        '
        'lblSecond
        '
        Me.lblSecond.Location = New System.Drawing.Point(106, 52)
        Me.lblSecond.Name = "lblSecond"
        Me.lblSecond.Size = New System.Drawing.Size(470, 36)
        Me.lblSecond.TabIndex = 5
        Me.lblSecond.Text = "Bitte geben Sie um fortzufahren das folgende Passwort auf der Webseite ein, die s" & _
    "ich im Hintergrund in Ihrem Browser geöffnet hat"
        '
        'lblThird
        '
        Me.lblThird.Location = New System.Drawing.Point(106, 133)
        Me.lblThird.Name = "lblThird"
        Me.lblThird.Size = New System.Drawing.Size(470, 36)
        Me.lblThird.TabIndex = 6
        Me.lblThird.Text = "Das Passwort ist 3 Wochen gültig. In dieser Zeit können Sie die Berechnung jeder" & _
    "zeit über den folgenden Link und Eingabe des oben genannten Passworts aufrufen." & _
    " "
        '
        'lblFourth
        '
        Me.lblFourth.Location = New System.Drawing.Point(106, 173)
        Me.lblFourth.Name = "lblFourth"
        Me.lblFourth.Size = New System.Drawing.Size(470, 23)
        Me.lblFourth.TabIndex = 7
        Me.lblFourth.Text = "Bitte notieren Sie sich zu diesem Zweck das Passwort und den Link."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(106, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Link: "
        '
        'txtLink
        '
        Me.txtLink.BackColor = System.Drawing.SystemColors.Control
        Me.txtLink.Location = New System.Drawing.Point(179, 203)
        Me.txtLink.Name = "txtLink"
        Me.txtLink.ReadOnly = True
        Me.txtLink.Size = New System.Drawing.Size(390, 20)
        Me.txtLink.TabIndex = 1
        '
        'frmRetrieval
        '
        Me.AcceptButton = Me.cmdRetrievalDetails
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 325)
        Me.Controls.Add(Me.txtLink)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblFourth)
        Me.Controls.Add(Me.cmdRetrievalDetails)
        Me.Controls.Add(Me.lblThird)
        Me.Controls.Add(Me.lblIcon)
        Me.Controls.Add(Me.lblSecond)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblFirst)
        Me.Controls.Add(Me.txtRetrieval)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRetrieval"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SyraNor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lblIcon As System.Windows.Forms.Label
    Friend WithEvents cmdRetrievalDetails As System.Windows.Forms.Button
    Friend WithEvents txtRetrieval As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFirst As System.Windows.Forms.Label
    Friend WithEvents lblSecond As System.Windows.Forms.Label
    Friend WithEvents lblThird As System.Windows.Forms.Label
    Friend WithEvents lblFourth As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
End Class
