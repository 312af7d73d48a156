<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContact
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fmeContact = New System.Windows.Forms.GroupBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblService = New System.Windows.Forms.Label()
        Me.lblWeb = New System.Windows.Forms.Label()
        Me.lnkWeb = New System.Windows.Forms.LinkLabel()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.fmeContact.SuspendLayout()
        Me.SuspendLayout()
        '
        'fmeContact
        '
        Me.fmeContact.Controls.Add(Me.lblCompany)
        Me.fmeContact.Controls.Add(Me.lblService)
        Me.fmeContact.Controls.Add(Me.lblWeb)
        Me.fmeContact.Controls.Add(Me.lnkWeb)
        Me.fmeContact.Location = New System.Drawing.Point(8, 6)
        Me.fmeContact.Name = "fmeContact"
        Me.fmeContact.Size = New System.Drawing.Size(344, 118)
        Me.fmeContact.TabIndex = 0
        Me.fmeContact.TabStop = False
        Me.fmeContact.Text = ""
        '
        'lblCompany
        '
        Me.lblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(12, 20)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(320, 17)
        Me.lblCompany.TabIndex = 0
        Me.lblCompany.Text = "SyraNor"
        '
        'lblService
        '
        Me.lblService.Location = New System.Drawing.Point(12, 44)
        Me.lblService.Name = "lblService"
        Me.lblService.Size = New System.Drawing.Size(320, 17)
        Me.lblService.TabIndex = 1
        Me.lblService.Text = "Vertriebsservice"
        '
        'lblWeb
        '
        Me.lblWeb.Location = New System.Drawing.Point(12, 72)
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.Size = New System.Drawing.Size(60, 17)
        Me.lblWeb.TabIndex = 2
        Me.lblWeb.Text = "Internet:"
        '
        'lnkWeb
        '
        Me.lnkWeb.Location = New System.Drawing.Point(78, 72)
        Me.lnkWeb.Name = "lnkWeb"
        Me.lnkWeb.Size = New System.Drawing.Size(254, 17)
        Me.lnkWeb.TabIndex = 3
        Me.lnkWeb.Text = "https://www.insurer.example"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(272, 134)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 25)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "OK"
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'frmContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(360, 170)
        Me.Controls.Add(Me.fmeContact)
        Me.Controls.Add(Me.cmdOk)
        Me.Name = "frmContact"
        Me.Text = "Kontakt"
        Me.fmeContact.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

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

    Friend WithEvents fmeContact As System.Windows.Forms.GroupBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblService As System.Windows.Forms.Label
    Friend WithEvents lblWeb As System.Windows.Forms.Label
    Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdOk As System.Windows.Forms.Button
End Class
