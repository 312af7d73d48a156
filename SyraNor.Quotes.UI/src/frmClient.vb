' A WinForms dialog for editing a policy owner and up to two insured lives, each held as a Client
' object that callers assign through the properties before the form loads. On load it sets up the
' tabs, fills the combos, clears every field and then copies the objects into the controls.
' Validating and combo events compare the controls with the objects and enable OK once they
' differ. OK writes the controls back into the objects, passes all three to
' modDataAccess.ClientsSave and closes; Cancel closes without touching the objects.
Imports SyraNor.Quotes.QuariNia.Contacts

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.VALBERELDataAccess


Friend Class frmClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read once when the form is built; Load compares it with "IRE01" to decide whether the
    ''' proposal number fields are shown.
    ''' </summary>
    Private _AppMode As String = modSharedFunctionality.GetAppMode()

#Region "Control / object properties"


    ''' <summary>
    ''' May stay Nothing; every method that syncs controls and objects skips the owner block when it
    ''' is.
    ''' </summary>
    Private _PolicyOwner As SyraNor.Quotes.QuariNia.Contacts.Client
    Public Property PolicyOwner() As SyraNor.Quotes.QuariNia.Contacts.Client
        Get
            Return _PolicyOwner
        End Get
        Set(value As SyraNor.Quotes.QuariNia.Contacts.Client)
            _PolicyOwner = value
        End Set
    End Property

    ''' <summary>
    ''' First insured life; its address, title, name and proposal number map to the unsuffixed
    ''' txtIns/txtStreet/txtTown controls.
    ''' </summary>
    Private _LifeAssured_1 As SyraNor.Quotes.QuariNia.Contacts.Client
    Public Property LifeAssured_1() As SyraNor.Quotes.QuariNia.Contacts.Client
        Get
            Return _LifeAssured_1
        End Get
        Set(value As SyraNor.Quotes.QuariNia.Contacts.Client)
            _LifeAssured_1 = value
        End Set
    End Property

    ''' <summary>
    ''' Second insured life; whether it is Nothing decides in Load whether the second tab is shown
    ''' at all.
    ''' </summary>
    Private _LifeAssured_2 As SyraNor.Quotes.QuariNia.Contacts.Client
    Public Property LifeAssured_2() As SyraNor.Quotes.QuariNia.Contacts.Client
        Get
            Return _LifeAssured_2
        End Get
        Set(value As SyraNor.Quotes.QuariNia.Contacts.Client)
            _LifeAssured_2 = value
        End Set
    End Property
    ''' <summary>
    ''' Control_Enter calls MainForm without a null check, so it has to be set before any handled
    ''' control can receive focus.
    ''' </summary>
    Private _MainForm As MDIMain
    Public Property MainForm() As MDIMain
        Get
            Return _MainForm
        End Get
        Set(value As MDIMain)
            _MainForm = value
        End Set
    End Property


#End Region

#Region "Subs"

    ''' <summary>
    ''' Runs at the end of the Load sequence, after ClearFields, so any object that is Nothing
    ''' leaves its controls empty.
    ''' </summary>
    Private Sub FillClientDetails()

        'This takes the same items the form uses then renames them in VB6 style to match the
        'screen items

        If Not PolicyOwner Is Nothing Then
            ' Addresse is stored as a string and turned into a list index, e.g. "1" selects the
            ' second combo entry. Setting the index raises cmbAddresse_SelectedValueChanged, which
            ' for index 2 clears txtFirstname before the next lines refill it.
            cmbAddresse.SelectedIndex = PolicyOwner.Addresse.ToInt32()
            ' Assigned after the index, so the combo shows Title; FormToObject and CheckForChanges
            ' read both values back from this same combo.
            cmbAddresse.Text = PolicyOwner.Title
            txtFirstname.Text = PolicyOwner.FirstName
            txtSurname.Text = PolicyOwner.Surname
            txtFirmName.Text = PolicyOwner.FirmName
        End If

        If Not LifeAssured_1 Is Nothing Then
            txtStreet.Text = LifeAssured_1.Street
            txtPostcode.Text = LifeAssured_1.PostCode
            txtTown.Text = LifeAssured_1.Town
            cmbInsAddresse.SelectedIndex = LifeAssured_1.Addresse.ToInt32()
            txtInsTitle.Text = LifeAssured_1.Title
            txtInsFirstname.Text = LifeAssured_1.FirstName
            txtInsSurname.Text = LifeAssured_1.Surname
            txtProposalNo.Text = LifeAssured_1.InsProposalNo
        End If

        If Not LifeAssured_2 Is Nothing Then
            txtStreet2.Text = LifeAssured_2.Street
            txtPostcode2.Text = LifeAssured_2.PostCode
            txtTown2.Text = LifeAssured_2.Town
            cmbInsAddresse2.SelectedIndex = LifeAssured_2.Addresse.ToInt32()
            txtInsTitle2.Text = LifeAssured_2.Title
            txtInsFirstname2.Text = LifeAssured_2.FirstName
            txtInsSurname2.Text = LifeAssured_2.Surname
            txtProposalNo2.Text = LifeAssured_2.InsProposalNo
        End If
    End Sub

    ''' <summary>
    ''' Reverses FillClientDetails field by field, so a field added there needs its counterpart here
    ''' and in CheckForChanges. Addresse is saved as the index text, e.g. index 0 becomes "0".
    ''' </summary>
    Private Sub FormToObject()

        If Not PolicyOwner Is Nothing Then
            PolicyOwner.Addresse = cmbAddresse.SelectedIndex.ToString
            PolicyOwner.Title = cmbAddresse.Text
            PolicyOwner.FirstName = txtFirstname.Text
            PolicyOwner.Surname = txtSurname.Text
            PolicyOwner.FirmName = txtFirmName.Text
        End If

        If Not LifeAssured_1 Is Nothing Then
            LifeAssured_1.Street = txtStreet.Text
            LifeAssured_1.PostCode = txtPostcode.Text
            LifeAssured_1.Town = txtTown.Text
            LifeAssured_1.Addresse = cmbInsAddresse.SelectedIndex.ToString
            LifeAssured_1.Title = txtInsTitle.Text
            LifeAssured_1.FirstName = txtInsFirstname.Text
            LifeAssured_1.Surname = txtInsSurname.Text
            LifeAssured_1.InsProposalNo = txtProposalNo.Text
        End If

        If Not LifeAssured_2 Is Nothing Then
            LifeAssured_2.Street = txtStreet2.Text
            LifeAssured_2.PostCode = txtPostcode2.Text
            LifeAssured_2.Town = txtTown2.Text
            LifeAssured_2.Addresse = cmbInsAddresse2.SelectedIndex.ToString
            LifeAssured_2.Title = txtInsTitle2.Text
            LifeAssured_2.FirstName = txtInsFirstname2.Text
            LifeAssured_2.Surname = txtInsSurname2.Text
            LifeAssured_2.InsProposalNo = txtProposalNo2.Text
        End If
    End Sub

    ''' <summary>
    ''' Caps typing in each field; the owner names allow 200 characters while the insured names and
    ''' addresses allow 35, and postcodes 5.
    ''' </summary>
    Private Sub SetControlSize()

        ' set the max length for entry fields
        txtTitle.MaxLength = 20
        txtFirstname.MaxLength = 200
        txtSurname.MaxLength = 200
        txtFirmName.MaxLength = 100
        txtInsTitle.MaxLength = 20
        txtInsFirstname.MaxLength = 35
        txtInsSurname.MaxLength = 35
        txtStreet.MaxLength = 35
        txtPostcode.MaxLength = 5
        txtTown.MaxLength = 35
        txtInsTitle2.MaxLength = 20
        txtInsFirstname2.MaxLength = 35
        txtInsSurname2.MaxLength = 35
        txtStreet2.MaxLength = 35
        txtPostcode2.MaxLength = 5
        txtTown2.MaxLength = 35

    End Sub

    ''' <summary>
    ''' The owner combo is loaded from a different list id than the two insured combos, which share
    ''' one list.
    ''' </summary>
    Private Sub FillCombos()
        modSharedFunctionality.LoadCombo(cmbAddresse, 1800)
        modSharedFunctionality.LoadCombo(cmbInsAddresse, 1001)
        modSharedFunctionality.LoadCombo(cmbInsAddresse2, 1001)
    End Sub

    ''' <summary>
    ''' Needs FillCombos to have run first, because setting SelectedIndex to 0 on an empty combo
    ''' throws.
    ''' </summary>
    Private Sub ClearFields()

        cmbAddresse.SelectedIndex = 0
        txtTitle.Text = String.Empty
        txtFirstname.Text = String.Empty
        txtSurname.Text = String.Empty
        txtFirmName.Text = String.Empty
        txtStreet.Text = String.Empty
        txtPostcode.Text = String.Empty
        txtTown.Text = String.Empty
        cmbInsAddresse.SelectedIndex = 0
        txtInsTitle.Text = String.Empty
        txtInsFirstname.Text = String.Empty
        txtInsSurname.Text = String.Empty
        txtProposalNo.Text = String.Empty
        txtStreet2.Text = String.Empty
        txtPostcode2.Text = String.Empty
        txtTown2.Text = String.Empty
        cmbInsAddresse2.SelectedIndex = 0
        txtInsTitle2.Text = String.Empty
        txtInsFirstname2.Text = String.Empty
        txtInsSurname2.Text = String.Empty
        txtProposalNo2.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Compares each present object with its controls, stops checking later objects once one
    ''' difference is found, and only ever turns OK on here.
    ''' </summary>
    Private Sub CheckForChanges()

        Dim ChangesHaveBeenMade As Boolean = False

        ' check whether or not any changes have been made

        If Not PolicyOwner Is Nothing Then
            ' Comparison is plain string inequality, e.g. Addresse "1" against index 0 ("0")
            ' counts as a change, as does any whitespace difference in a name.
            If PolicyOwner.Addresse <> cmbAddresse.SelectedIndex.ToString Or PolicyOwner.Title <> cmbAddresse.Text Or PolicyOwner.FirstName <> txtFirstname.Text Or PolicyOwner.Surname <> txtSurname.Text Or PolicyOwner.FirmName <> txtFirmName.Text Then
                ChangesHaveBeenMade = True
            End If
        End If

        If ChangesHaveBeenMade = False Then
            If Not LifeAssured_1 Is Nothing Then
                If LifeAssured_1.Street <> txtStreet.Text OrElse LifeAssured_1.PostCode <> txtPostcode.Text OrElse LifeAssured_1.Town <> txtTown.Text OrElse LifeAssured_1.Addresse <> cmbInsAddresse.SelectedIndex.ToString OrElse LifeAssured_1.Title <> txtInsTitle.Text OrElse LifeAssured_1.FirstName <> txtInsFirstname.Text OrElse LifeAssured_1.Surname <> txtInsSurname.Text OrElse LifeAssured_1.InsProposalNo <> txtProposalNo.Text Then
                    ChangesHaveBeenMade = True
                End If
            End If
        End If

        If ChangesHaveBeenMade = False Then
            If Not LifeAssured_2 Is Nothing Then
                If LifeAssured_2.Street <> txtStreet2.Text OrElse LifeAssured_2.PostCode <> txtPostcode2.Text OrElse LifeAssured_2.Town <> txtTown2.Text OrElse LifeAssured_2.Addresse <> cmbInsAddresse2.SelectedIndex.ToString OrElse LifeAssured_2.Title <> txtInsTitle2.Text OrElse LifeAssured_2.FirstName <> txtInsFirstname2.Text OrElse LifeAssured_2.Surname <> txtInsSurname2.Text OrElse LifeAssured_2.InsProposalNo <> txtProposalNo2.Text Then
                    ChangesHaveBeenMade = True
                End If
            End If
        End If

        ' When something changed and a second life exists, the owner's title and names are
        ' mirrored into the labels on the second tab.
        If ChangesHaveBeenMade Then

            ' update the screen with the info that has been entered so that the user can actually see what they have entered
            If Not LifeAssured_2 Is Nothing Then
                Addresse2.Text = cmbAddresse.Text
                Firstname2.Text = txtFirstname.Text
                Surname2.Text = txtSurname.Text
            End If
            cmdOk.Enabled = ChangesHaveBeenMade
        End If

    End Sub

#End Region
#Region "Events"

    ''' <summary>
    ''' Steps run in a fixed order: tabs and localisation, lengths, combo items, cleared fields,
    ''' then object values, so the objects win over the cleared state.
    ''' </summary>
    Private Sub frmClient_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        If Not LifeAssured_2 Is Nothing Then
            ' setup tabs for second life if it exists
            ' Set the tab heading
            modSharedFunctionality.TabPageShowHide(tabClient, _tabClient_TabPage1, True)
            ' Tab captions come from label tags; with one life the first tab keeps the caption
            ' from the tab control's own Tag.
            _tabClient_TabPage0.Text = modSharedFunctionality.GetLabelForTag(14089)
            _tabClient_TabPage1.Text = modSharedFunctionality.GetLabelForTag(14090)
        Else
            modSharedFunctionality.TabPageShowHide(tabClient, _tabClient_TabPage1, False)
            _tabClient_TabPage0.Text = modSharedFunctionality.GetLabelForTag(tabClient.Tag)
        End If
        tabClient.SelectedIndex = 0
        modSharedFunctionality.Localize(Me)

        SetControlSize()
        FillCombos()
        ClearFields()
        ' Call to fill in the details from the Proposal object.
        FillClientDetails()

        ' The tooltip text is fetched via a label tag.
        ToolTip1.SetToolTip(cmdCopyDetails, modSharedFunctionality.GetLabelForTag(14036))

        ' IRE01 - display Proposal No on screen
        If _AppMode = "IRE01" Then
            txtProposalNo.Visible = True
            lblProposalNo.Visible = True
            txtProposalNo2.Visible = True
            lblProposalNo2.Visible = True
        End If

        ' The firm name stays hidden and out of the tab order in every mode, although its text is
        ' still written to PolicyOwner on OK.
        txtFirmName.TabStop = False
        txtFirmName.Visible = False
        lblFirmName.Visible = False

    End Sub

    ''' <summary>
    ''' Runs on every activation, so returning to the form puts focus back on the owner combo.
    ''' </summary>
    Private Sub frmClient_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmbAddresse.Focus()
    End Sub

    ''' <summary>
    ''' Each handled control's Tag is a label id; its text is shown in the main window's status bar
    ''' as help for that field.
    ''' </summary>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurname.Enter, txtTitle.Enter, cmbAddresse.Enter, txtFirstname.Enter, txtStreet.Enter, txtPostcode.Enter, cmbInsAddresse.Enter, txtInsTitle.Enter, txtInsFirstname.Enter, txtInsSurname.Enter, txtProposalNo.Enter, txtStreet2.Enter, txtPostcode2.Enter, cmbInsAddresse2.Enter, txtInsTitle2.Enter, txtInsFirstname2.Enter, txtInsSurname2.Enter, txtProposalNo2.Enter, txtTown.Enter, txtTown2.Enter
        Dim ctrlTextbox As System.Windows.Forms.Control = CType(sender, System.Windows.Forms.Control)
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(ctrlTextbox.Tag))
    End Sub

    ''' <summary>
    ''' Never sets e.Cancel, so focus always moves on; the handler only refreshes change detection.
    ''' </summary>
    Private Sub Control_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSurname.Validating, txtTitle.Validating, txtFirstname.Validating, txtStreet.Validating, txtPostcode.Validating, txtInsTitle.Validating, txtInsFirstname.Validating, txtInsSurname.Validating, txtProposalNo.Validating, txtStreet2.Validating, txtPostcode2.Validating, txtInsTitle2.Validating, txtInsFirstname2.Validating, txtInsSurname2.Validating, txtProposalNo2.Validating, txtTown.Validating, txtTown2.Validating
        CheckForChanges()
    End Sub

    ''' <summary>
    ''' Index 2 blanks and disables the owner's first name, also blanks its mirror label, and
    ''' disables copying to the first life; any other index re-enables both.
    ''' </summary>
    Private Sub cmbAddresse_SelectedValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAddresse.SelectedValueChanged


        If cmbAddresse.SelectedIndex = 2 Then

            txtFirstname.Text = String.Empty
            Firstname2.Text = String.Empty
            txtFirstname.Enabled = False
            cmdCopyDetails.Enabled = False

        Else
            txtFirstname.Enabled = True
            cmdCopyDetails.Enabled = True

        End If


        CheckForChanges()

    End Sub

    Private Sub cmbInsAddresse_SelectedValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbInsAddresse.SelectedValueChanged, cmbInsAddresse2.SelectedValueChanged
        CheckForChanges()
    End Sub

    ''' <summary>
    ''' Nothing is written to the objects before closing, so edits on screen are lost.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Exit discarding changes
        Close()
    End Sub

    ''' <summary>
    ''' Copies by text, so the insured combo takes the owner's title text rather than the same
    ''' index.
    ''' </summary>
    Private Sub cmdCopyDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyDetails.Click
        ' Copy from client details to insured person details
        cmbInsAddresse.Text = cmbAddresse.Text
        txtInsTitle.Text = txtTitle.Text
        txtInsFirstname.Text = txtFirstname.Text
        txtInsSurname.Text = txtSurname.Text
    End Sub

    ''' <summary>
    ''' Reads from the mirror labels rather than the owner controls, so it copies the owner details
    ''' as of the last tab change or detected change.
    ''' </summary>
    Private Sub cmdCopyDetails2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyDetails2.Click
        ' Copy to Life 2
        cmbInsAddresse2.Text = Addresse2.Text
        txtInsFirstname2.Text = Firstname2.Text
        txtInsSurname2.Text = Surname2.Text
    End Sub

    ''' <summary>
    ''' FormToObject must come first so the save receives the screen values; objects that are
    ''' Nothing are passed on as they are.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        ' save the details on the screen to the database
        FormToObject()
        modDataAccess.ClientsSave(PolicyOwner, LifeAssured_1, LifeAssured_2)

        Close()

    End Sub

    ''' <summary>
    ''' Unlike CheckForChanges this also refreshes Firm2 and does so whether or not a second life
    ''' exists.
    ''' </summary>
    Private Sub tabClient_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabClient.SelectedIndexChanged

        ' update the screen with the info that has been entered so that the user can actually see what they have entered
        Addresse2.Text = cmbAddresse.Text
        Firstname2.Text = txtFirstname.Text
        Surname2.Text = txtSurname.Text
        Firm2.Text = txtFirmName.Text

    End Sub

#End Region

End Class
