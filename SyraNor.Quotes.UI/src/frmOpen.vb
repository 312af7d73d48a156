' A modal picker for opening or saving a quote. It shows quote names as root tree nodes keyed "Q"
' plus the name, each with version child nodes keyed "R" plus the description. In open mode, OK is
' allowed only when the typed name and version pair exists in the tree, and the chosen node's tag
' is parsed into QuoteRef and ProductId. In save mode, OK is allowed only when the pair is absent
' from the tree, and the data layer is then asked whether it exists before QuoteName and
' QuoteDescription are set. The caller sets MainForm and FormMode, calls Init before the quote
' list is needed, and reads LastAction and the result properties after the form closes.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.MelvaVel

Friend Class frmOpen
	''' <summary>
	''' Chooses the title, the OK enabling rule and the OK behaviour; it is written only through
	''' FormMode.
	''' </summary>
	Private frmMode As modEnums.MODE
	Private mLastAction As DialogResult
    ''' <summary>
    ''' Set by Init from the broker setting and reused by GetQuotesList to decide whether to filter
    ''' versions by broker.
    ''' </summary>
    Private mblnViewAll As Boolean

    Public Property MainForm() As MDIMain

	Public WriteOnly Property FormMode() As modEnums.MODE
		Set(ByVal Value As modEnums.MODE)
			frmMode = Value
		End Set
	End Property
	''' <summary>
	''' Holds Cancel or OK as an Integer, or zero (DialogResult.None) if the form was closed any
	''' other way.
	''' </summary>
	Public ReadOnly Property LastAction() As Integer
		Get
			LastAction = mLastAction
		End Get
    End Property

    ''' <summary>
    ''' Filled only in open mode, from the second part of the selected version node's tag.
    ''' </summary>
    Public Property ProductId() As Enums.Calculator_Types

    Public Property QuoteRef() As Integer

    Public Property QuoteDescription() As String

    Public Property QuoteName() As String

    ''' <summary>
    ''' MainForm must already be set, because its CurrentBroker chooses between all quote names and
    ''' only the broker's own.
    ''' </summary>
    Public Sub Init()

        Dim QuoteNamesCol As List(Of String)

        If MainForm.CurrentBroker.DisplayOtherQuotes = True Then
            QuoteNamesCol = modDataAccess.QuoteNamesGet()
            mblnViewAll = True
        Else
            QuoteNamesCol = modDataAccess.QuoteNamesGet(MainForm.CurrentBroker.BrokerId)
            mblnViewAll = False
        End If

        If QuoteNamesCol.Count > 0 Then

            For Each strQuoteName As String In QuoteNamesCol

                ' Each root node is filled with its versions straight away, so later clicks only
                ' query again for a root that was left with no children.
                Dim Node = tvwQuotes.Nodes.Add("Q" & strQuoteName, strQuoteName, 3)
                GetQuotesList(Node)
                Node.Collapse()
            Next

            ' Selecting the first root is safe here because the list was just checked to be
            ' non-empty.
            tvwQuotes.SelectedNode = tvwQuotes.Nodes(0)

        Else

            ' An empty list is reported only in open mode, since in save mode the user can still
            ' enter a new name.
            If frmMode = modEnums.MODE.OPENFORM Then
                ShowInfo(Localisation.GetText(510))
            End If

        End If

    End Sub

    Private Sub RefreshTitle()

        If frmMode = modEnums.MODE.OPENFORM Then

            Text = Localisation.GetText(10300)

        ElseIf frmMode = modEnums.MODE.SAVEFORM Then

            Text = Localisation.GetText(10301)

        End If

    End Sub
	
	''' <summary>
	''' Uses the tree, not the database, as the source of existing quotes: for example, name "A" and
	''' version "1" look up key "QA" and then child "R1".
	''' </summary>
	Private Sub EnableOK()

        If (Not (txtExtra.Text = String.Empty Or txtName.Text = String.Empty)) Then

            Dim QuoteRefNode = tvwQuotes.Nodes("Q" & txtName.Text)
            Dim QuoteRefVersion As System.Windows.Forms.TreeNode

            If Not QuoteRefNode Is Nothing Then
                QuoteRefVersion = QuoteRefNode.Nodes("R" & txtExtra.Text)
            End If

            ' The rules are opposite: opening needs an existing version, while saving needs a
            ' version that is not yet listed.
            If frmMode = modEnums.MODE.OPENFORM Then
                cmdOK.Enabled = Not QuoteRefVersion Is Nothing
            Else
                cmdOK.Enabled = QuoteRefVersion Is Nothing
            End If

        Else
            cmdOK.Enabled = False
        End If
				
	End Sub 
	
	''' <summary>
	''' Trims before checking, so whitespace-only input fails here even though EnableOK, which does
	''' not trim, may have enabled OK.
	''' </summary>
	Private Function ValidateFields() As Boolean
		
		Dim blnFieldVariable As Boolean = True
		
		If Len(Trim(txtExtra.Text)) = 0 Then
			blnFieldVariable = False
		ElseIf Len(Trim(txtName.Text)) = 0 Then 
			blnFieldVariable = False
		Else
		End If
		
		ValidateFields = blnFieldVariable
		
	End Function
	
	''' <summary>
	''' Collapses every root first, so only the matching quote name is left expanded.
	''' </summary>
	Private Sub ExpandSelectedNode(ByRef strName As String)
		
		Dim ndNode As System.Windows.Forms.TreeNode
		
		tvwQuotes.CollapseAll()
		
		ndNode = tvwQuotes.Nodes("Q" & strName)
		
		If Not ndNode Is Nothing Then
			ndNode.Expand()
        End If
		
	End Sub
	
    ''' <summary>
    ''' The version is selected only when both the name and the version match nodes; with no version
    ''' given, the tree is just collapsed to the matching name.
    ''' </summary>
    Private Sub FindNode(ByRef strName As String, Optional ByRef strExtra As String = "")

        Dim ndNode As System.Windows.Forms.TreeNode

        ndNode = tvwQuotes.Nodes("Q" & strName)

        ExpandSelectedNode(strName)

        If Not ndNode Is Nothing Then

            If Not strExtra = String.Empty Then

                Dim quoteNode As System.Windows.Forms.TreeNode = tvwQuotes.Nodes("Q" & strName).Nodes("R" & strExtra)

                If Not quoteNode Is Nothing Then
                    tvwQuotes.SelectedNode = quoteNode
                End If

            End If

        End If

    End Sub
	
	
	''' <summary>
	''' Passes the node text through ReplaceApostrophe before the query. Without view-all, a version
	''' is added only if its BrokerId matches the current broker or is zero.
	''' </summary>
	Private Sub GetQuotesList(ByRef ndQuoteName As System.Windows.Forms.TreeNode)

        Dim rstQuotes As List(Of Products.QuoteInput)
        Dim ndVersion As System.Windows.Forms.TreeNode
		Dim strQuoteName As String
		
		strQuoteName = ReplaceApostrophe(ndQuoteName.Text)
		
        rstQuotes = modDataAccess.QuotesGetByName(strQuoteName)
		
        If rstQuotes.Count > 0 Then

            For Each rstQuote As Products.QuoteInput In rstQuotes

                'Add version numbers to parent nodes
                If mblnViewAll = True OrElse (mblnViewAll = False And (MainForm.CurrentBroker.BrokerId = rstQuote.BrokerId OrElse rstQuote.BrokerId = 0)) Then

                    ' Find searches the whole tree by key and takes the first match, so duplicate
                    ' root keys would put all versions under the first node.
                    ndVersion = tvwQuotes.Nodes.Find(ndQuoteName.Name, True)(0).Nodes.Add("R" & rstQuote.QuoteDescription, rstQuote.QuoteDescription, 1)
                    ' The tag packs both identifiers: QuoteRef 42 with ProductId 3 gives "42_3",
                    ' which cmdOK_Click later splits at the underscore.
                    ndVersion.Tag = rstQuote.QuoteRef.ToString & "_" & Convert.ToInt32(rstQuote.ProductId).ToString

                End If

            Next

        End If
		
		
	End Sub
	
	''' <summary>
	''' Both text boxes re-check OK on every change, including changes made in code by the node
	''' click and key-up handlers.
	''' </summary>
	Private Sub txtExtra_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExtra.TextChanged
				
		EnableOK()
		
	End Sub

    Private Sub txtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.TextChanged
				
		EnableOK()
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		' Recorded before closing so the caller can tell cancel apart from OK.
		mLastAction = System.Windows.Forms.DialogResult.Cancel
		
		Me.Close()
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		
		Dim strName As String
		Dim strExtra As String
		Dim blnExists As Boolean
		Dim blnOK As Boolean = True
		
        Dim quoteNode As System.Windows.Forms.TreeNode

        If frmMode = modEnums.MODE.OPENFORM Then

            quoteNode = tvwQuotes.Nodes("Q" & txtName.Text).Nodes("R" & txtExtra.Text)

            If Not quoteNode Is Nothing Then
                ' For the tag "42_3", parts(0) "42" becomes QuoteRef and parts(1) "3" becomes
                ' ProductId; a tag with no underscore leaves the form open.
                Dim parts() As String = quoteNode.Tag.ToString.Split("_"c)
                If parts.Length < 2 Then
                    blnOK = False
                Else
                    ProductId = CType(parts(1).ToInt32, SyraNor.Quotes.QuariNia.Enums.Calculator_Types)
                    QuoteRef = parts(0).ToInt32
                End If
            End If

        ElseIf frmMode = modEnums.MODE.SAVEFORM Then

            ' Empty fields end the click with no message and without moving focus.
            If Len(txtExtra.Text) = 0 Or Len(txtName.Text) = 0 Then
                Return
            End If

            If ValidateFields() = True Then

                strName = ReplaceApostrophe(txtName.Text)
                strExtra = ReplaceApostrophe(txtExtra.Text)

                ' The database check catches names that the broker filter may have kept out of the
                ' tree.
                blnExists = modDataAccess.QuoteExists(strName, strExtra)

                If blnExists = False Then

                    QuoteDescription = txtExtra.Text
                    QuoteName = txtName.Text

                Else

                    ShowError(Localisation.GetText(509))
                    blnOK = False

                End If

            Else
                blnOK = False
            End If

        End If

		If blnOK = True Then

			mLastAction = System.Windows.Forms.DialogResult.OK

			Me.Close()

		Else
			' On any failure the dialog stays open and focus returns to the name box.
			txtName.Focus()
		End If
		
	End Sub
	
	Private Sub frmOpen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' EnableOK runs last, after localisation, so the button starts in the correct state for
		' whatever text the boxes hold.
		Localize(Me)
		
		RefreshTitle()
		
		EnableOK()
		
	End Sub
	
	Private Sub tvwQuotes_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tvwQuotes.DoubleClick
		
		If tvwQuotes.Nodes.Count > 0 Then
			' Only version nodes, which have a parent, act like OK; double-clicking a quote name
			' does nothing.
			If Not tvwQuotes.SelectedNode.Parent Is Nothing Then
				cmdOK_Click(cmdOK, New System.EventArgs())
			End If
		End If
		
	End Sub
	
	Private Sub tvwQuotes_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwQuotes.NodeMouseClick
		
		Dim ndNode As System.Windows.Forms.TreeNode
		Dim strFirstLetter As String
		
		ndNode = eventArgs.Node
		
		ndNode.EnsureVisible()
				
		' Root nodes are recognised by the "Q" key prefix, and a root with no children gets its
		' versions loaded on demand.
		strFirstLetter = modExtensionMethods.Left(ndNode.Name, 1)
		
		'Add sub-nodes based on linked table
		If strFirstLetter = "Q" And ndNode.GetNodeCount(False) = 0 Then
			GetQuotesList(ndNode)
			ndNode.Expand()
		End If
		
		' A root click fills the name and clears the version, which disables OK; a version click
		' fills both boxes from the parent and the node.
		If ndNode.Parent Is Nothing Then
			txtName.Text = ndNode.Text
			txtExtra.Text = String.Empty
		ElseIf Not ndNode.Parent Is Nothing Then
			txtName.Text = ndNode.Parent.Text
			txtExtra.Text = ndNode.Text
		End If
		
	End Sub
	
    Private Sub txtExtra_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExtra.Enter

        ' The text box Tag holds a localisation text ID as a number, which is shown in the main
        ' form's status bar.
        MainForm.UpdateStatusMessage(Localisation.GetText(Convert.ToInt32(txtExtra.Tag)))

    End Sub
	
	Private Sub txtExtra_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExtra.KeyUp
		
		FindNode(txtName.Text, txtExtra.Text)
		
	End Sub
	
    Private Sub txtExtra_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtExtra.Validating

        ' The cancel flag is read and written back unchanged, so an empty field shows an error but
        ' does not keep focus in the box.
        Dim Cancel As Boolean = eventArgs.Cancel

        If Len(txtExtra.Text) = 0 Then
            ShowError(Localisation.GetText(511))
        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.Enter

        MainForm.UpdateStatusMessage(Localisation.GetText(Convert.ToInt32(txtName.Tag)))

    End Sub
	
	Private Sub txtName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyUp
		
		' Typing a name clears the version first, so a version from an earlier name cannot stay
		' selected.
		txtExtra.Text = String.Empty
		
		FindNode(txtName.Text)
		
	End Sub
	
    Private Sub txtName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtName.Validating

        Dim Cancel As Boolean = eventArgs.Cancel

        If Len(txtName.Text) = 0 Then
            ShowError(Localisation.GetText(512))
        End If

        eventArgs.Cancel = Cancel

    End Sub
	
End Class
