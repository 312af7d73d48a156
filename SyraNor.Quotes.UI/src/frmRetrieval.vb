' Form showing retrieval text and a link; its details button writes both to a desktop text file
' and passes that file on.
Imports System.IO

Public Class frmRetrieval

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub txtRetrieval_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetrieval.Enter
        txtRetrieval.SelectAll()
    End Sub

    Private Sub cmdRetrievalDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetrievalDetails.Click
        GetLinkTextFile()
    End Sub

    Private Sub GetLinkTextFile()
        Dim linkFile As String
        linkFile = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\SyraNor.txt"

        ' Append is False, so each click overwrites the file with the current values.
        Using streamWriter As StreamWriter = New StreamWriter(linkFile, False)
            streamWriter.WriteLine("Passwort: " & txtRetrieval.Text)
            streamWriter.WriteLine()
            streamWriter.WriteLine("Link: " & txtLink.Text)
        End Using

        ' Runs after Using ends, so the writer has closed the file.
        SystemToProcessFile(linkFile)
    End Sub
End Class
