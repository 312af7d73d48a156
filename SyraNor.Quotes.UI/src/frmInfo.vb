''' <summary>
''' Shows one of the help texts named in RTF.RichTextFileNames; the .rft/.rtf files lie in the RTF
''' folder beside the program.
''' </summary>
Friend Class frmInfo

    Public Sub LoadInfo(ByVal richTextFileName As String, ByVal infoType As modEnums.InfoDialogSize, ByVal msgboxCaption As String)
        If Not String.IsNullOrEmpty(msgboxCaption) Then Me.Text = msgboxCaption
        Select Case infoType
            Case modEnums.InfoDialogSize.Small
                Me.ClientSize = New System.Drawing.Size(400, 300)
            Case modEnums.InfoDialogSize.Medium
                Me.ClientSize = New System.Drawing.Size(550, 400)
            Case modEnums.InfoDialogSize.Large
                Me.ClientSize = New System.Drawing.Size(700, 500)
            Case modEnums.InfoDialogSize.Extra_Large
                Me.ClientSize = New System.Drawing.Size(850, 620)
        End Select
        rtbInfo.LoadFile(System.IO.Path.Combine(AppPath(), "RTF", richTextFileName), RichTextBoxStreamType.RichText)
    End Sub

End Class
