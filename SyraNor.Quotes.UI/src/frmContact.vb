''' <summary>
''' Help - Contact: who to reach at SyraNor.
''' </summary>
Friend Class frmContact

    Private Sub lnkWeb_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkWeb.LinkClicked
        SystemToProcessFile(lnkWeb.Text)
    End Sub

End Class
