' Opens a fixed web page for each of five service menu entries by mapping the clicked item's Tag
' to an address and passing it to SystemToProcessFile.
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.VALBERELConstants
Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.VALBERELDataEntities
Imports SyraNor.Quotes.VALBERELDataInterface
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.QuotationXpress
Imports SyraNor.Quotes.QuotesWebUtils
Imports Microsoft.Win32
Imports SyraNor.Quotes.VALBERELUserAccess

Partial Friend Class MDIMain
    Inherits System.Windows.Forms.Form

#Region "[ service options ]"

    ''' <summary>
    ''' One handler serves all five items, so the item is identified by its Tag and not by which
    ''' control raised the event.
    ''' </summary>
    Private Sub ServiceMenu1_Click(sender As System.Object, e As System.EventArgs) _
        Handles ServiceMenu1.Click, ServiceMenu2.Click, ServiceMenu3.Click, ZielmarktToolStripMenuItem.Click, GarantieschieberToolStripMenuItem.Click

        ' DirectCast holds because every event listed in Handles comes from a ToolStripMenuItem.
        Dim clickedLink As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim linkURL As String = String.Empty

        ' The Tag must be set, because ToString on a Tag of Nothing throws.
        Select Case clickedLink.Tag.ToString

            Case "001"
                linkURL = "https://www.insurer.example/portfolio-generator-vp"
            Case "002"
                linkURL = "https://www.insurer.example/basisinformationsblatt-und-anlageoptionen"
            Case "003"
                linkURL = "https://www.insurer.example/Muster-PIB_GNRplus"
            Case "004"
                linkURL = "https://www.insurer.example/zielmarkt"
            Case "005"
                linkURL = "https://portal.planning.example/garantieschieber"
        End Select

        ' A Tag outside "001" to "005" leaves linkURL as String.Empty, and that empty value is
        ' still passed on.
        SystemToProcessFile(linkURL)

    End Sub

#End Region

End Class
