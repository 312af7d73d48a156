Namespace Contacts

    ''' <summary>
    ''' The broker who signs on and whose details go on each quote (table Broker). BrokerId 0
    ''' marks a broker not yet saved. ContactPerAddresse is the index of the form of address.
    ''' </summary>
    Public Class Broker

        Public Property BrokerId As Integer
        Public Property CompanyLine1 As String = String.Empty
        Public Property CompanyLine2 As String = String.Empty
        Public Property ContactPerAddresse As Integer
        Public Property ContactPersonTitle As String = String.Empty
        Public Property ContactPerFirstName As String = String.Empty
        Public Property ContactPerSurname As String = String.Empty
        Public Property Street As String = String.Empty
        Public Property HouseNumber As String = String.Empty
        Public Property PostCode As String = String.Empty
        Public Property Town As String = String.Empty
        Public Property Country As String = String.Empty
        Public Property Telephone As String = String.Empty
        Public Property Telefax As String = String.Empty
        Public Property Mobile As String = String.Empty
        Public Property Email As String = String.Empty
        Public Property BrokerAgNo As String = String.Empty
        Public Property IHK As String = String.Empty
        Public Property DisplayBrokAgNo As Boolean
        Public Property DisplayOtherQuotes As Boolean

        ''' <summary>
        ''' The contact person's first name and surname, or the first company line when both are
        ''' empty.
        ''' </summary>
        Public ReadOnly Property DisplayName As String
            Get
                Dim name As String = (Trim(ContactPerFirstName) & " " & Trim(ContactPerSurname)).Trim()
                If name.Length = 0 Then name = Trim(CompanyLine1)
                Return name
            End Get
        End Property

    End Class

End Namespace
