' Lets the user view and edit one broker's company, contact, address and phone details, then save
' them. On load the form fills its lookup combo and copies the assigned Broker object into the
' controls. Keystroke and validation events filter input and compare the controls against Broker,
' so the OK button is enabled only while something differs. OK copies the controls into a
' temporary Broker first, and writes to the real one and saves only if the surname is filled in.
' Callers must set Broker and MainForm before showing the form, and can read LastAction afterwards
' to see how it was closed.
Imports SyraNor.Quotes.QuariNia.Contacts

Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.TalriLia.Utility

Friend Class frmBroker

    ''' <summary>
    ''' Set only by the OK and Cancel handlers, so a form closed any other way reports the enum
    ''' default, DialogResult.None.
    ''' </summary>
    Private _lastAction As DialogResult

    Public Property Broker() As Broker
    Public Property MainForm() As MDIMain
    Public ReadOnly Property LastAction() As DialogResult
        Get
            Return _lastAction
        End Get
    End Property

#Region "Fill Form Functionality"

    ''' <summary>
    ''' Broker must be set before this runs, because every line dereferences it.
    ''' </summary>
    Private Sub FillBrokerDetails()

        txtCompLine1.Text = Broker.CompanyLine1
        txtCompLine2.Text = Broker.CompanyLine2

        ' The stored value is used directly as a list position, so it only works once FillCombos
        ' has loaded the items; an out-of-range index makes the assignment throw.
        cmbAddresse.SelectedIndex = Broker.ContactPerAddresse

        txtTitle.Text = Broker.ContactPersonTitle
        txtFirstName.Text = Broker.ContactPerFirstName
        txtSurName.Text = Broker.ContactPerSurname
        chkViewAll.Checked = Broker.DisplayOtherQuotes

        txtStreet.Text = Broker.Street
        txtPostCode.Text = Broker.PostCode
        txtTown.Text = Broker.Town

        txtTelephone.Text = Broker.Telephone
        txtMobile.Text = Broker.Mobile
        txtTelefax.Text = Broker.Telefax
        txtEmail.Text = Broker.Email
        txtBrokerNo.Text = Broker.BrokerAgNo
        chkDisplayBrokerNo.Checked = Broker.DisplayBrokAgNo

    End Sub

    ''' <summary>
    ''' This is the mirror of FillBrokerDetails and writes into whichever object it is given.
    ''' cmdOK_Click relies on that to test a throwaway copy before touching the bound Broker.
    ''' </summary>
    Private Sub FormToObject(ByVal brokerObject As Broker)

        brokerObject.CompanyLine1 = txtCompLine1.Text
        brokerObject.CompanyLine2 = txtCompLine2.Text
        brokerObject.ContactPerAddresse = cmbAddresse.SelectedIndex

        brokerObject.ContactPersonTitle = txtTitle.Text
        brokerObject.ContactPerFirstName = txtFirstName.Text
        brokerObject.ContactPerSurname = txtSurName.Text
        brokerObject.DisplayOtherQuotes = chkViewAll.Checked

        brokerObject.Street = txtStreet.Text
        brokerObject.PostCode = txtPostCode.Text
        brokerObject.Town = txtTown.Text

        brokerObject.Telephone = txtTelephone.Text
        brokerObject.Mobile = txtMobile.Text
        brokerObject.Telefax = txtTelefax.Text
        brokerObject.Email = txtEmail.Text
        brokerObject.BrokerAgNo = txtBrokerNo.Text
        brokerObject.DisplayBrokAgNo = chkDisplayBrokerNo.Checked

    End Sub

    ''' <summary>
    ''' MaxLength only limits what the user types. Longer values assigned from Broker in
    ''' FillBrokerDetails still show in full.
    ''' </summary>
    Private Sub SetControlSize()

        txtCompLine1.MaxLength = 50
        txtCompLine2.MaxLength = 50

        txtTitle.MaxLength = 20
        txtFirstName.MaxLength = 35
        txtSurName.MaxLength = 100

        txtStreet.MaxLength = 35
        txtPostCode.MaxLength = 5
        txtTown.MaxLength = 35

        txtTelephone.MaxLength = 18
        txtMobile.MaxLength = 18
        txtTelefax.MaxLength = 18
        txtEmail.MaxLength = 35
        txtBrokerNo.MaxLength = 7
    End Sub

    Private Sub FillCombos()
        LoadCombo(cmbAddresse, 1001)
    End Sub

    ''' <summary>
    ''' Every control is compared with its Broker field, and a single mismatch leaves the button
    ''' enabled. For example, if Town is changed from "A" to "B", that comparison is False, the If
    ''' is skipped, and cmdOK stays enabled.
    ''' </summary>
    Private Sub CheckForChanges()

        Dim enabled As Boolean
        enabled = True

        If (txtCompLine1.Text = Broker.CompanyLine1) AndAlso _
           (txtCompLine2.Text = Broker.CompanyLine2) AndAlso _
           (cmbAddresse.SelectedIndex = Broker.ContactPerAddresse) AndAlso _
           (txtTitle.Text = Broker.ContactPersonTitle) AndAlso _
           (txtFirstName.Text = Broker.ContactPerFirstName) AndAlso _
           (txtSurName.Text = Broker.ContactPerSurname) AndAlso _
           (chkViewAll.Checked = Broker.DisplayOtherQuotes) AndAlso _
           (txtStreet.Text = Broker.Street) AndAlso _
           (txtPostCode.Text = Broker.PostCode) AndAlso _
           (txtTown.Text = Broker.Town) AndAlso _
           (txtTelephone.Text = Broker.Telephone) AndAlso _
           (txtMobile.Text = Broker.Mobile) AndAlso _
           (txtTelefax.Text = Broker.Telefax) AndAlso _
           (txtEmail.Text = Broker.Email) AndAlso _
           (txtBrokerNo.Text = Broker.BrokerAgNo) AndAlso _
           (chkDisplayBrokerNo.Checked = Broker.DisplayBrokAgNo) Then

            enabled = False
        End If

        'Save Button
        cmdOK.Enabled = enabled

    End Sub
#End Region

#Region "Forms Events"

    ''' <summary>
    ''' The order matters: the combo must be filled before FillBrokerDetails sets its SelectedIndex.
    ''' </summary>
    Private Sub frmBroker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Localize(Me)
        SetControlSize()
        FillCombos()
        FillBrokerDetails()

    End Sub

#End Region

#Region "Generic Control Events"

    ''' <summary>
    ''' Shows the text linked to the focused control's Tag in the main form's status bar, which is
    ''' why MainForm must be assigned.
    ''' </summary>
    Private Sub Control_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.Enter, txtFirstName.Enter, txtMobile.Enter, txtTelefax.Enter, txtTelephone.Enter, txtCompLine1.Enter, txtCompLine2.Enter, txtTown.Enter, txtStreet.Enter, txtPostCode.Enter, txtTitle.Enter, txtBrokerNo.Enter, txtSurName.Enter, cmbAddresse.Enter
        Dim ctlControl As System.Windows.Forms.Control = CType(sender, System.Windows.Forms.Control)
        MainForm.UpdateStatusMessage(GetLabelForTag(ctlControl.Tag))
    End Sub

    Private Sub Textbox_Keypress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompLine1.KeyPress, txtCompLine2.KeyPress, txtTitle.KeyPress, txtFirstName.KeyPress, txtTown.KeyPress, txtEmail.KeyPress, txtStreet.KeyPress, txtSurName.KeyPress, txtBrokerNo.KeyPress
        ' Each key is passed through the quote filter, and then the OK button state is recomputed.
        e.KeyChar = nullify_Quotecharacter(e.KeyChar)
        CheckForChanges()
    End Sub

    Private Sub PhoneTextbox_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobile.KeyPress, txtTelefax.KeyPress, txtTelephone.KeyPress
        ' A backspace (ASCII 8) is let through unchanged, so the user can still delete in the
        ' phone fields.
        If Asc(e.KeyChar) = 8 Then
            Exit Sub
        End If

        e.KeyChar = nullify_Quotecharacter(e.KeyChar)

        ' InStr returns 0 when the character is not in the allowed set, and the key is then
        ' blanked to Chr(0). For example, "7" is found and kept, while "x" gives 0 and is dropped.
        If InStr("0123456789- ", e.KeyChar) = 0 Then e.KeyChar = Chr(0)
    End Sub

    Private Sub txtPostCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPostCode.KeyPress
        ' NumericCheck receives the key together with the box's current text and selection. When
        ' it returns False, the key is discarded.
        If Not NumericCheck(e.KeyChar, txtPostCode.Text, False, txtPostCode.SelectionLength, txtPostCode.SelectionStart) Then e.KeyChar = Chr(0)
    End Sub

    Private Sub chkDisplayBrokerNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayBrokerNo.Enter, chkViewAll.Enter
        Dim ctlControl As System.Windows.Forms.Control = CType(sender, System.Windows.Forms.Control)
        ' Changes the background colour while a checkbox has focus, since a checkbox shows less
        ' focus feedback than a textbox. The Leave handler sets it back.
        ctlControl.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
        MainForm.UpdateStatusMessage(GetLabelForTag(ctlControl.Tag))
    End Sub

    Private Sub chkDisplayBrokerNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayBrokerNo.Leave, chkViewAll.Leave
        Dim ctlControl As System.Windows.Forms.Control = CType(sender, System.Windows.Forms.Control)
        ctlControl.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        MainForm.UpdateStatusMessage(GetLabelForTag(ctlControl.Tag))
    End Sub

    ''' <summary>
    ''' Runs as focus leaves any edit control. This catches combo and checkbox changes, which the
    ''' KeyPress handlers never see.
    ''' </summary>
    Private Sub Control_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCompLine1.Validating, txtCompLine2.Validating, txtTitle.Validating, txtFirstName.Validating, txtTown.Validating, txtTelephone.Validating, txtMobile.Validating, txtTelefax.Validating, txtEmail.Validating, txtStreet.Validating, txtPostCode.Validating, txtSurName.Validating, txtBrokerNo.Validating, cmbAddresse.Validating, chkDisplayBrokerNo.Validating, chkViewAll.Validating
        CheckForChanges()
    End Sub

#End Region

#Region "Save Button"

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        _lastAction = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim msg As String = String.Empty
        ' The form is copied into a fresh Broker so that a failed surname check leaves the
        ' caller's Broker untouched. An empty surname text box produces an empty string, which
        ' IsNullOrEmpty rejects.
        Dim brokerTmp As New Broker

        FormToObject(brokerTmp)

        If Not String.IsNullOrEmpty(brokerTmp.ContactPerSurname) Then


            ' Only after the check passes are the values written into the real Broker and saved.
            FormToObject(Broker)
            BrokerSave(Broker)

            _lastAction = DialogResult.OK
            Me.Close()
        Else

            ' Message 513 is looked up through JaltaZo, and the form stays open so the user can
            ' fill in the surname.
            msg = JaltaZo.GetText(513)
            ShowError(msg)

        End If

    End Sub

#End Region

   
End Class
