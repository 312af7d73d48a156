Namespace Contacts
''' <summary>
''' Serves only as a container: callers reach the enums as Contact_Enums.DeskworkAllocation and
''' Contact_Enums.EducationLevels.
''' </summary>
Public Class Contact_Enums
    ''' <summary>
    ''' Both enums start at 1, so a field of either type left unset holds 0, which names no member.
    ''' </summary>
    Public Enum DeskworkAllocation
        ''' <summary>
        ''' Values 1 to 4 are the only bands that the alias names below resolve to. Since several
        ''' names share each value, ToString on such a value may return any of its names.
        ''' </summary>
        Allocation0To24 = 1
        Allocation25To49 = 2
        Allocation50To74 = 3
        Allocation75To100 = 4
        ' Further values the callers use.
        None = 0
        ''' <summary>
        ''' These numbers skip 6, 7, 9 and 10, so casting one of those integers yields a value with
        ''' no name.
        ''' </summary>
        Bewerber = 5
        Median = 8
        VeryLowPhysically = 11
        Von25bis75Prozent = 12
        über75Prozent_ohneKundenkontakt = 13
        ''' <summary>
        ''' Although its name spans a range, it is a value of its own (14), not an alias of one of
        ''' the four bands.
        ''' </summary>
        ZeroToNinetyFivePercent = 14
        NoPhysical = 15
        High = 16
        ' Other names the callers use for the values above.
        Empty = None
        ' The four desk-work categories of the online exchange (BUSMapper), from mostly desk to mostly physical work.
        OfficeOrSales = Allocation75To100
        ExceptionalRisk = Allocation50To74
        LightManualOrRetailOutlets = Allocation25To49
        PriorityClassOrHazardous = Allocation0To24
        ''' <summary>
        ''' These four all equal None, so a field left at its default of 0 compares equal to each of
        ''' them.
        ''' </summary>
        NA = None
        NotApplicable = None
        NotSpecified = None
        Undetermined = None
        ofspace0Percentto25Percent = Allocation0To24
        unter25Prozent = Allocation0To24
        NEVER = Allocation0To24
        Almost_exclusively_work_physical_activity = Allocation0To24
        ofspace25Percentto50Percent = Allocation25To49
        Desk35 = Allocation25To49
        Supervisory_or_Warehouse_or_work_with_electronic_devices = Allocation25To49
        ofspace50Percentto75Percent = Allocation50To74
        ''' <summary>
        ''' Desk35 sits in band 2, but Desk50 and Desk65 both sit in band 3, so Desk50 = Desk65 is
        ''' True.
        ''' </summary>
        Desk50 = Allocation50To74
        Desk65 = Allocation50To74
        Deskwork55to75Percent = Allocation50To74
        FiftyOne_To_SeventyNine = Allocation50To74
        Almost_exclusively_on_a_desk_or_in_standing_work = Allocation50To74
        ofspace75Percentto100Percent = Allocation75To100
        Über75Prozent = Allocation75To100
        Percent100 = Allocation75To100
        FOUR = Allocation75To100
        FullTime = Allocation75To100
        LargelyDeskbased = Allocation75To100
        Body_in_desk = Allocation75To100
    End Enum

    ''' <summary>
    ''' Numbered 1 to 33 with no gaps and no 0 member, so an unset field is none of NONE (24),
    ''' NotSpecified (25) or NoTraining (1).
    ''' </summary>
    Public Enum EducationLevels
        NoTraining = 1
        OccupationalTraining = 2
        AcademicDegree = 3
        Student = 4
        Tradesman = 5
        ' Further values the callers use.
        AbgeschlosseneHochschulausbildung_mitKundenkontakt = 6
        AbgeschlosseneHochschulausbildung_ohneKundenkontakt = 7
        Abitur_oder_ä = 8
        AlgemeineHochschulreife = 9
        ApprenticeshipInTraining = 10
        Bachelor_College = 11
        Basic = 12
        College = 13
        Elementary = 14
        FachhochschulreifeFachhochschulabschluss = 15
        Farmer = 16
        GraduationOrEquivalent = 17
        HIGHSCHOOL = 18
        Job = 19
        Level0 = 20
        Masters = 21
        Medical_Degree = 22
        Minimum = 23
        NONE = 24
        NotSpecified = 25
        Phd = 26
        PostSecondaryGraduate = 27
        Standard = 28
        UniversityPostGraduate = 29
        UniversityUndergraduate = 30
        Graduate = 31
        Secondary = 32
        O_LEVELS = 33
        ' Other names the callers use for the values above.
        Unknown = NoTraining
        ''' <summary>
        ''' Unknown and NoHighSchool resolve to 1, so once stored they cannot be told apart from
        ''' NoTraining.
        ''' </summary>
        NoHighSchool = NoTraining
        Trained = OccupationalTraining
        Apprenticeship = OccupationalTraining
        SomePostSecondary = OccupationalTraining
        Higher = AcademicDegree
        University_or_College = AcademicDegree
        University = AcademicDegree
        abgeschlosseneHochschulausbildung = AcademicDegree
        HighSchool_Student = Student
    End Enum
End Class
End Namespace
