Imports System.IO
Imports System.Text

''' <summary>
''' Holds the text store: Texts.txt, embedded in this assembly, one "id&lt;TAB&gt;text" a line,
''' read once. A list for a combo box runs over consecutive ids and ends with "*****".
''' </summary>
Public NotInheritable Class MelvaVelManager

    Private Const StoreName As String = "SyraNor.Quotes.MelvaVel.Texts.txt"

    Private Shared ReadOnly _entries As Dictionary(Of Integer, String) = LoadEntries()

    Private Sub New()
    End Sub

    Friend Shared Function GetEntry(ByVal id As Integer) As String
        Dim text As String = Nothing
        If _entries.TryGetValue(id, text) Then Return text
        Return String.Empty
    End Function

    Private Shared Function LoadEntries() As Dictionary(Of Integer, String)
        Dim entries As New Dictionary(Of Integer, String)
        Using reader As New StreamReader(GetType(MelvaVelManager).Assembly.GetManifestResourceStream(StoreName), Encoding.UTF8)
            Do While reader.Peek() >= 0
                Dim line As String = reader.ReadLine()
                Dim tab As Integer = line.IndexOf(ControlChars.Tab)
                If tab > 0 Then entries(Integer.Parse(line.Substring(0, tab))) = line.Substring(tab + 1)
            Loop
        End Using
        Return entries
    End Function

End Class
