' Shows a sign-on dialog where the user picks a broker from a list or adds a new one; the caller
' reads LastAction and SelectedBroker once the form closes. On load the list is filled from
' modDataAccess.BrokersGet and the first broker is selected. Typing in the name box selects the
' first matching broker. Two flags keep the text box and the list from triggering each other's
' handlers.
Option Explicit On
Option Strict On

Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.TalriLia.Utilities

Friend Class frmSignOn
    Inherits System.Windows.Forms.Form
    Private _appMode As String = GetAppMode()
    ''' <summary>
    ''' Stays at DialogResult.None unless OK, Cancel or a confirmed add sets it, so closing the
    ''' window any other way reports None.
    ''' </summary>
    Private _lastAction As DialogResult
    Private _brokers As List(Of Broker)
    Private _selectedBroker As Broker
    ''' <summary>
    ''' Set while ShowSelectedBrokerName writes the box, so TextChanged does not start a search from
    ''' text the code itself put there.
    ''' </summary>
    Private _suppressBrokerNameEvent As Boolean = False
    ''' <summary>
    ''' Set during SelectFirstBroker, so the selection-change handler keeps the user's partly typed
    ''' text instead of replacing it with the full name.
    ''' </summary>
    Private _isSearching As Boolean = False
    '-------------------------------------------------------
    ' Get the result of the sign-on.
    '-------------------------------------------------------
    Public ReadOnly Property LastAction() As DialogResult
        Get
            LastAction = _lastAction
        End Get
    End Property
    '-------------------------------------------------------
    ' Get the selected broker
    '-------------------------------------------------------
    Public ReadOnly Property SelectedBroker() As Broker
        Get
            SelectedBroker = _selectedBroker
        End Get
    End Property
    '-------------------------------------------------------
    ' Purpose:
    ' Set up headings for broker listview
    '-------------------------------------------------------
    Private Sub SetUpBrokerListview()

        _lvwBroker_ColumnHeader_1.Text = Localisation.GetText(3604)
        _lvwBroker_ColumnHeader_2.Text = Localisation.GetText(3605)
        _lvwBroker_ColumnHeader_3.Text = Localisation.GetText(3606)

    End Sub

    ''' <summary>
    ''' Returns False when the query yields no brokers. Each item key is "B" plus the broker id,
    ''' e.g. id 42 gives "B42", which cmdOK_Click strips and parses back.
    ''' </summary>
    Private Function LoadBrokers() As Boolean

        LoadBrokers = True
        lvwBroker.Items.Clear()
        _brokers = modDataAccess.BrokersGet()

        If _brokers.Count = 0 Then
            LoadBrokers = False
        Else
            For Each broker As Broker In _brokers
                With lvwBroker.Items.Add("B" & broker.BrokerId.ToString(), broker.DisplayName, String.Empty)
                    .SubItems.Add(broker.BrokerAgNo)
                    .SubItems.Add(broker.Town)
                End With
            Next
        End If
    End Function
    ''' <summary>
    ''' Matches case-insensitively anywhere in the display name and takes the first hit in list
    ''' order, e.g. "smi" picks "J Smith" before a later "A Smithers"; with no match the selection
    ''' is unchanged.
    ''' </summary>
    Private Sub SelectFirstBroker(ByRef brokerNamePart As String)
        _isSearching = True
        For Each item As ListViewItem In lvwBroker.Items
            If item.Text.ToUpper.Contains(brokerNamePart.Trim.ToUpper()) Then
                lvwBroker.FocusedItem = item
                lvwBroker.TopItem = item
                item.Selected = True
                Exit For
            End If
        Next
        _isSearching = False
    End Sub
    Private Sub ShowSelectedBrokerName()
        _suppressBrokerNameEvent = True

        If Not _isSearching Then
            If lvwBroker.SelectedItems.Count > 0 Then
                txtBrokerName.Text = lvwBroker.SelectedItems.Item(0).Text
            Else
                txtBrokerName.Text = String.Empty
            End If
        End If

        _suppressBrokerNameEvent = False
    End Sub


    Private Sub frmSignOn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToScreen()

        modSharedFunctionality.Localize(Me)
        SetUpBrokerListview()
        ' Item 0 exists only when LoadBrokers returns True; with no brokers, focus goes to the Add
        ' button instead.
        If LoadBrokers() Then
            lvwBroker.Items.Item(0).Selected = True
            lvwBroker.Items.Item(0).Focused = True
            ' Now that the control has focus, we must call Select to activate the selected item to populate the LastColumn
            lvwBroker.Select()
        Else
            'No brokers
            cmdAdd.Select()
        End If

        ' Centres the logo horizontally, e.g. form width 400 and picture width 100 give Left 150.
        picSyraNor.Left = CInt((Me.Width - picSyraNor.Width) / 2)

    End Sub

    ''' <summary>
    ''' On leaving, the partial search text becomes the selected broker's full name, or empty when
    ''' nothing is selected.
    ''' </summary>
    Private Sub txtBrokerName_Leave(sender As Object, e As System.EventArgs) Handles txtBrokerName.Leave
        ShowSelectedBrokerName()
    End Sub

    Private Sub txtBrokerName_TextChanged(sender As Object, e As System.EventArgs) Handles txtBrokerName.TextChanged
        If Not _suppressBrokerNameEvent Then
            If Not String.IsNullOrEmpty(txtBrokerName.Text.Trim) Then
                SelectFirstBroker(Me.txtBrokerName.Text.Trim)
            End If
        End If
    End Sub

    Private Sub lvwBroker_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwBroker.ItemSelectionChanged

        ' OK is enabled only while a broker is selected, which cmdOK_Click and the double-click
        ' handler rely on.
        If lvwBroker.SelectedItems.Count > 0 Then
            cmdOK.Enabled = True
        Else
            cmdOK.Enabled = False
        End If

        ShowSelectedBrokerName()

    End Sub

    Private Sub lvwBroker_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwBroker.DoubleClick

        If cmdOK.Enabled Then
            Call cmdOK_Click(cmdOK, New System.EventArgs())
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim brokerId As Integer

        ' Parses the id after the leading "B"; Find returns Nothing if no loaded broker has that
        ' id.
        brokerId = Integer.Parse(lvwBroker.SelectedItems.Item(0).Name.Substring(1))
        _selectedBroker = _brokers.Find(Function(broker As Broker) broker.BrokerId = brokerId)
        _lastAction = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        _lastAction = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim frm As frmBroker
        Dim broker As Broker
        Dim mainForm As MDIMain

        ' frmBroker gets this new Broker and a temporary MDIMain; if it returns OK, the same
        ' Broker object becomes the result. Both forms are disposed afterwards either way.
        frm = New frmBroker
        broker = New Broker
        frm.Broker = broker
        mainForm = New MDIMain()
        frm.MainForm = mainForm
        frm.ShowDialog()
        If frm.LastAction = Windows.Forms.DialogResult.OK Then
            _selectedBroker = broker
            _lastAction = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        mainForm.Dispose()
        frm.Dispose()

    End Sub

End Class
