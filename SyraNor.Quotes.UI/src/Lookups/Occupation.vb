Imports SyraNor.Quotes
Imports SyraNor.Quotes.QuariNia

Namespace Lookups

    ''' <summary>
    ''' Lookup row for one occupation, holding six class indicators that GetOccuptionClass chooses
    ''' between according to education and desk work allocation.
    ''' </summary>
    Public Class Occupation

        Public Property Id As Integer
        Public Property Description As String
        Public Property OccupationClass As Integer
        ''' <summary>
        ''' Indicators 1, 3 and 4 serve University_or_College; 2, 5 and 6 serve every other
        ''' education level. The odd and even pairs map allocations as follows: Body_in_desk gives 1
        ''' or 2, the two desk or supervisory allocations give 3 or 5, and physical activity gives 4
        ''' or 6.
        ''' </summary>
        Public Property OccupationClassIndicator1 As Integer
        Public Property OccupationClassIndicator2 As Integer
        Public Property OccupationClassIndicator3 As Integer
        Public Property OccupationClassIndicator4 As Integer
        Public Property OccupationClassIndicator5 As Integer
        Public Property OccupationClassIndicator6 As Integer
        Public Property MaxRetirementAge As Integer


        ''' <summary>
        ''' Controls that show items through ToString, such as a ComboBox bound to Occupation
        ''' objects, display the Description text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.Description
        End Function

        ''' <summary>
        ''' Picks one of six indicators from two things: whether education is University_or_College,
        ''' and which desk work allocation applies. Example: a non-university level with
        ''' Almost_exclusively_work_physical_activity gives OccupationClassIndicator6.
        ''' </summary>
        Public Function GetOccuptionClass(EducationLevel As Contacts.Contact_Enums.EducationLevels, DeskWorkAllocation As Contacts.Contact_Enums.DeskworkAllocation) As Contacts.OccupationalClass
            ' Stays 0 if the allocation matches none of the four values tested below.
            Dim clNr As Integer
            ' No two branches can match the same input, because each tests a distinct pair of
            ' education and allocation, so reordering them leaves the result unchanged. The test
            ' against University_or_College uses = and <>, so any other education level, including
            ' one not named here, takes the non-university branches.
            If EducationLevel = Contacts.Contact_Enums.EducationLevels.University_or_College And DeskWorkAllocation = Contacts.Contact_Enums.DeskworkAllocation.Body_in_desk Then
                clNr = OccupationClassIndicator1
            ElseIf EducationLevel <> Contacts.Contact_Enums.EducationLevels.University_or_College And DeskWorkAllocation = Contacts.Contact_Enums.DeskworkAllocation.Body_in_desk Then
                clNr = OccupationClassIndicator2
            ElseIf (EducationLevel = Contacts.Contact_Enums.EducationLevels.University_or_College And (DeskWorkAllocation = Contacts.Contact_Enums.DeskworkAllocation.Almost_exclusively_on_a_desk_or_in_standing_work Or DeskWorkAllocation = Contacts.Contact_Enums.DeskworkAllocation.Supervisory_or_Warehouse_or_work_with_electronic_devices)) Then
                clNr = OccupationClassIndicator3
            ElseIf EducationLevel = Contacts.Contact_Enums.EducationLevels.University_or_College And DeskWorkAllocation = Contacts.Contact_Enums.DeskworkAllocation.Almost_exclusively_work_physical_activity Then
                clNr = OccupationClassIndicator4
            ElseIf (EducationLevel <> Contacts.Contact_Enums.EducationLevels.University_or_College And (DeskWorkAllocation = Contacts.Contact_Enums.DeskworkAllocation.Almost_exclusively_on_a_desk_or_in_standing_work Or DeskWorkAllocation = Contacts.Contact_Enums.DeskworkAllocation.Supervisory_or_Warehouse_or_work_with_electronic_devices)) Then
                clNr = OccupationClassIndicator5
            ElseIf EducationLevel <> Contacts.Contact_Enums.EducationLevels.University_or_College And DeskWorkAllocation = Contacts.Contact_Enums.DeskworkAllocation.Almost_exclusively_work_physical_activity Then
                clNr = OccupationClassIndicator6
            End If

            ' CType does not check the value, so any stored integer, including 0, comes back as an
            ' OccupationalClass.
            Return CType(clNr, Contacts.OccupationalClass)
        End Function


    End Class

End Namespace
