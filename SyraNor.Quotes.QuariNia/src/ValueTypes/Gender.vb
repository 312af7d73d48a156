Namespace ValueTypes

    ''' <summary>
    ''' A person's gender as the quotes code it: 0 male, 1 female (Client.Gender "0" and "1").
    ''' </summary>
    Public Enum Gender
        Male = 0
        Female = 1
    End Enum

End Namespace
