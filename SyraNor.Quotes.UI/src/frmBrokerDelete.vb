' Lets the user find a broker in a filtered list and delete it. Load localises the form, reads the
' broker list once into _brokers and fills the list view. Find filters that cached list again by
' the search text without reloading it. Each list item's key encodes the broker id, which the
' delete handler parses back to call BrokerDelete. After a delete, the handler removes the broker
' from the cache and redraws the list. MainForm must be set before the search box gets focus,
' because its Enter handler calls into it.
Option Strict Off
Option Explicit On

Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.MelvaVel

Friend Class frmBrokerDelete
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Cached broker list, filled in Load and filtered locally by PopulateListView; after a
	''' successful delete its entry is removed so the list stays in step without reloading.
	''' </summary>
	Private _brokers As List(Of Broker)

    ''' <summary>
    ''' The broker with this id is left out of the list, so it can never be picked for deletion
    ''' here; left at its default of 0, it hides any broker whose id is 0.
    ''' </summary>
    Public property CurrentBrokerId As integer

	' Property to assign the result of the Child Form to the parent Form
    Public Property MainForm As MDIMain

	'*****************************************************************
	'* Procedure: SetupListView
	'* Purpose:   Set column headings on list view
	'* Comments:  Originally in CTwips_Main
	'*****************************************************************
    Private Sub SetupListView()

        _lvwBroker_ColumnHeader_1.Text = Localisation.GetText(3604)
        _lvwBroker_ColumnHeader_2.Text = Localisation.GetText(3605)
        _lvwBroker_ColumnHeader_3.Text = Localisation.GetText(3606)

    End Sub

	'*****************************************************************
	'* Procedure: PopulateListView
	'* Purpose:   Populate the list view control
	'*****************************************************************
    Private Sub PopulateListView()

        Dim li_Item As ListViewItem

        Dim bvalidItem As Boolean = True
        ' Trimmed so that a search box holding only spaces counts as empty and shows every broker.
        Dim strSearchText As String = txtBroker.Text.Trim()

        lvwBroker.Items.Clear()

        ' Load already sets _brokers before its first call, so this fallback only matters if the
        ' list is cleared elsewhere.
        If _brokers Is Nothing Then
            _brokers = modDataAccess.BrokersGet
        End If

        If _brokers.Count > 0 Then
            For Each brokerItem As Broker In _brokers
                bvalidItem = False
                If (brokerItem.BrokerId <> CurrentBrokerId) Then
                    If String.IsNullOrEmpty(strSearchText) Then
                        bvalidItem = True
                    Else
                        ' Case-insensitive substring match made by uppercasing both sides, so
                        ' "smi" matches "Smith & Co".
                        bvalidItem = brokerItem.DisplayName.ToUpper.Contains(strSearchText.ToUpper)
                    End If

                    If (bvalidItem) Then
                        ' The item key is "B" followed by the id, so id 42 gives "B42".
                        ' cmdDelete_Click strips exactly one leading character to recover the id,
                        ' so the prefix and that parse must change together.
                        li_Item = lvwBroker.Items.Add("B" & brokerItem.BrokerId.ToString(), brokerItem.DisplayName, String.Empty)
                        li_Item.SubItems.Add(brokerItem.BrokerAgNo)
                        li_Item.SubItems.Add(brokerItem.Town)
                    End If
                End If	'End if for current broker
            Next	'Loop on each broker
        End If	'End if for count>0

    End Sub

	'*****************************************************************
	'* Procedure: Form_Load
	'* Purpose:   Setup the Form
	'*****************************************************************
	Private Sub frmBrokerDelete_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Localize(Me)
        SetupListView()

        ' Assigned unconditionally, so opening the form always loads fresh data even if _brokers
        ' was set before.
        _brokers = modDataAccess.BrokersGet
		PopulateListView()

    End Sub

	'*****************************************************************
	'* Procedure: lvwBroker_GotFocus
	'* Purpose:   Enable delete button
	'*****************************************************************
	Private Sub lvwBroker_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles lvwBroker.GotFocus

        ' Only enables the button and never disables it here; an empty list leaves its state
        ' unchanged.
        If (lvwBroker.Items.Count > 0) Then
            cmdDelete.Enabled = True
        End If

    End Sub

	'*****************************************************************
	'* Procedure: lvwBroker_ItemSelectionChanged
	'* Purpose:   Enable delete button
	'*****************************************************************
    Private Sub lvwBroker_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwBroker.ItemSelectionChanged

        ' Fires on deselection too, so the button can be enabled with nothing selected; the delete
        ' handler covers that case by disabling it again.
        cmdDelete.Enabled = True

    End Sub

	'*****************************************************************
	'* Procedure: txtBroker_Enter
	'* Purpose:   Update status string when the text box gets focus
	'*****************************************************************
	Private Sub txtBroker_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBroker.Enter

        MainForm.UpdateStatusMessage(GetLabelForTag(txtBroker.Tag))

    End Sub

	'*****************************************************************
	'* Procedure: cmdFind_Click
	'* Purpose:   Populate list view when user clicks find button
	'*****************************************************************
	Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click

        PopulateListView()

    End Sub

	'*****************************************************************
	'* Procedure: cmdCancel_Click
	'* Purpose:   Close form
	'*****************************************************************
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

	'*****************************************************************
	'* Procedure: cmdDelete_Click
	'* Purpose:   Delete broker
	'*****************************************************************
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		
        If lvwBroker.SelectedItems.Count > 0 Then
            ' Reverses the key built in PopulateListView: "B42" becomes "42" and then 42.
            Dim brokerId As Integer = Integer.Parse(lvwBroker.SelectedItems(0).Name.Substring(1))

            If BrokerDelete(brokerId) Then
                Dim deletedBroker As Broker = _brokers.Find(Function(ByVal b As Broker) b.BrokerId = brokerId)
                _brokers.Remove(deletedBroker)
                ' Clears the filter so the redraw shows all remaining brokers, not only those that
                ' matched the old search.
                txtBroker.Text = String.Empty
                PopulateListView()
            End If
        Else
            ' A click with no selection disables the button until focus or a selection change
            ' enables it again.
            cmdDelete.Enabled = False
        End If

    End Sub
End Class
