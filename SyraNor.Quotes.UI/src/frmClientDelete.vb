' Shows clients in a list so one can be deleted, leaving out the client whose id is
' CurrentClientId. The client list is fetched once into _clients on the first search and reused
' after that, and each search only filters it again by a case-insensitive substring of the display
' name. Deleting parses the id back out of the selected item's key, calls ClientsDelete, drops
' that client from the cached list and rebuilds the view. Clicking a column header sorts the rows
' by that column's text.
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.MelvaVel

Friend Class frmClientDelete
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Stays Nothing until the first search, so deleting relies on the list having been filled
    ''' first.
    ''' </summary>
    Private _clients As List(Of QuariNia.Contacts.Client)

    Public Property CurrentClientId As Int32
    Public Property MainForm As MDIMain

    Private Sub SetupListView()
        _lvwClient_ColumnHeader_1.Text = Localisation.GetText(3604)
        _lvwClient_ColumnHeader_2.Text = Localisation.GetText(10608)
        _lvwClient_ColumnHeader_3.Text = Localisation.GetText(3606)
    End Sub

    Private Sub PopulateListView()
        Dim client As QuariNia.Contacts.Client
        Dim blnMatched As Boolean = True
        Dim strClient As String = txtClient.Text.Trim
        Dim item As ListViewItem

        lvwClient.Items.Clear()

        If _clients Is Nothing Then
            _clients = ClientsGetForSearch()
        End If

        If _clients.Count > 0 Then
            For Each client In _clients
                blnMatched = False

                ' The client with CurrentClientId is never listed, whatever the filter text holds.
                If client.ClientId <> CurrentClientId Then
                    If String.IsNullOrEmpty(strClient) Then
                        blnMatched = True
                    Else
                        ' Example: the filter "ann" matches "Joanna Smith", because both sides are
                        ' upper-cased before Contains.
                        blnMatched = client.DisplayName.ToUpper.Contains(strClient.ToUpper)
                    End If
                End If

                If blnMatched Then
                    ' The key is "C" plus the id, e.g. "C42". cmdDelete_Click strips the first
                    ' character to get 42 back. The sub-items added after it must follow the
                    ' column header order: name, birth date, town.
                    item = lvwClient.Items.Add("C" & client.ClientId.ToString, client.DisplayName, String.Empty)

                    ' Add birth date to list
                    If client.DateOfBirth.HasValue Then
                        item.SubItems.Add(client.DateOfBirth.Value.ToString("dd.MM.yyyy"))
                    Else
                        item.SubItems.Add(String.Empty)
                    End If

                    item.SubItems.Add(client.Town)

                End If
            Next
        End If
    End Sub

	Private Sub frmClientDelete_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Localize(Me)
		txtClient.Text = ""
        SetupListView()
	End Sub

	Private Sub lvwClient_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwClient.GotFocus
		If lvwClient.Items.Count > 0 Then
            cmdDelete.Enabled = True
        End If
	End Sub

	Private Sub lvwClient_ItemSelectionChanged(sender As System.Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwClient.ItemSelectionChanged
        cmdDelete.Enabled = True
    End Sub

	Private Sub txtClient_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClient.Enter
		MainForm.UpdateStatusMessage(GetLabelForTag(txtClient.Tag))
	End Sub

	Private Sub lvwClient_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwClient.ColumnClick
		' Sorting is always ascending text order. Dates sort as dd.MM.yyyy strings, so
		' "02.01.1990" comes before "15.12.1980".
		lvwClient.ListViewItemSorter = New ListViewColumnComparer(eventArgs.Column)
		lvwClient.Sort()
	End Sub

	Private Class ListViewColumnComparer
		Implements System.Collections.IComparer

		Private ReadOnly _column As Integer

		Public Sub New(ByVal column As Integer)
			_column = column
		End Sub

		Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
			' Column 0 compares the item's own text, since SubItems(0) is the item text.
			Return String.Compare(CType(x, ListViewItem).SubItems(_column).Text, CType(y, ListViewItem).SubItems(_column).Text, StringComparison.CurrentCultureIgnoreCase)
		End Function
	End Class

	Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click
		PopulateListView()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        If lvwClient.SelectedItems.Count > 0 Then
            Dim clientId As Int32
            clientId = Integer.Parse(lvwClient.SelectedItems(0).Name.Substring(1))
            If ClientsDelete(clientId) Then
                ' Removing the client from the cache keeps it out of the rebuilt list without
                ' fetching the clients again.
                Dim foundClient = _clients.Find(Function(client) client.ClientId = clientId)
                _clients.Remove(foundClient)
                PopulateListView()
                ' Selecting the first remaining row fires ItemSelectionChanged, which keeps Delete
                ' enabled. An empty list disables it.
                If lvwClient.Items.Count > 0 Then
                    lvwClient.Items(0).Selected = True
                Else
                    cmdDelete.Enabled = False
                End If
            End If
        Else
            cmdDelete.Enabled = False
        End If
    End Sub

End Class
