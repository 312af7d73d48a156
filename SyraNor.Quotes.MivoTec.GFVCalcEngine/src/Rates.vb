' Loads premium rate tables and cobe code lists from a password-protected database file into
' memory, then answers rate and cobe lookups from that cache. Load (or ReadInRates) must run
' first: it opens one connection, fills the six GFV tables or nine GFP tables for the requested
' product, and on the first call only, fills both cobe lists. All cached tables, lists and load
' flags are Shared, so every instance reads the same cache while the connection settings stay per
' instance. A lookup first picks a table by product, smoker status and occupational group, then
' takes the row for age last birthday plus one and reads a column whose name is built from the
' quote options.
Imports System.Data.OleDb
Imports SyraNor.Quotes.DataAccess.OleDbUtils
Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.DataAccess.Enumerators
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine.Enumerators
Imports System.Collections.Generic

Public Class Rates
    ''' <summary>
    ''' Filled once per process by LoadCoverageCobes and LoadBenefitCobes and searched by the Shared
    ''' lookup functions; they stay Nothing until a Load call has run.
    ''' </summary>
    Shared CoverageCobesList As List(Of CoverageCobe)
    Shared BenefitCobesList As List(Of BenefitCobe)
    ''' <summary>
    ''' In-memory copies of whole database tables, one per product, smoker status and occupational
    ''' group, plus the GFP-only LTC and CI tables; each stays Nothing until its product has been
    ''' loaded.
    ''' </summary>
    Shared dtGFV_Smoker_GroupA As DataTable
    Shared dtGFP_Smoker_GroupA As DataTable
    Shared dtGFV_Smoker_GroupB As DataTable
    Shared dtGFP_Smoker_GroupB As DataTable
    Shared dtGFV_Smoker_GroupAPlus As DataTable
    Shared dtGFP_Smoker_GroupAPlus As DataTable
    Shared dtGFV_NonSmoker_GroupA As DataTable
    Shared dtGFP_NonSmoker_GroupA As DataTable
    Shared dtGFV_NonSmoker_GroupB As DataTable
    Shared dtGFP_NonSmoker_GroupB As DataTable
    Shared dtGFV_NonSmoker_GroupAPlus As DataTable
    Shared dtGFP_NonSmoker_GroupAPlus As DataTable
    Shared dtGFP_CI As DataTable
    Shared dtGFP_LTC_Smoker As DataTable
    Shared dtGFP_LTC_NonSmoker As DataTable
    ''' <summary>
    ''' Per-product flags stop LoadGFV and LoadGFP from re-reading tables; AreLoaded marks that the
    ''' shared cobe lists are filled.
    ''' </summary>
    Shared AreGFVLoaded As Boolean = False
    Shared AreGFPLoaded As Boolean = False
    Shared AreLoaded As Boolean = False
    ''' <summary>
    ''' Instance settings used by Load to build the database path and open the connection; they must
    ''' be set before Load runs.
    ''' </summary>
    Friend RatesDBName As String
    Friend RatesDBPath As String
    Friend RatesDBPassword As String
    Protected Shared log As log4net.ILog = _
        log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Thin entry point that forwards to Load.
    ''' </summary>
    Friend Sub ReadInRates(ByVal ProductType As GF_Types)
        Load(ProductType)
    End Sub

    ''' <summary>
    ''' Opens the database only when something is still missing, fills the tables for the requested
    ''' product, fills the cobe lists on the first successful pass, and always logs the elapsed
    ''' milliseconds, even when loading throws.
    ''' </summary>
    Friend Sub Load(ByVal ProductType As GF_Types)
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)

        Dim stopWatch As Stopwatch = Stopwatch.StartNew()

        Try

            Dim ratesConn As OleDbConnection
            ' Any product other than GFP takes the GFV branch below. If the product's tables and
            ' the cobes are already cached, no connection is made at all.
            If (ProductType = GF_Types.GFP And Not AreGFPLoaded) Or _
                (ProductType = GF_Types.GFV And Not AreGFVLoaded) Or _
                Not AreLoaded Then
                ' The file path is the folder and file name joined with a backslash, for example
                ' folder "C:\Rates" and name "R.mdb" give "C:\Rates\R.mdb".
                ratesConn = GetMdbConn(RatesDBPath & "\" & RatesDBName, RatesDBPassword, False)
                Try
                ' Opening inside the inner Try means the Finally closes the connection even if a
                ' table read fails. A failed read leaves its product flag False, so the next Load
                ' retries.
                ratesConn.Open()

                ' Only the requested product is read here; the other product's tables are loaded
                ' by a later Load call for that product.
                If ProductType = GF_Types.GFP Then
                    LoadGFP(ratesConn)

                Else
                    LoadGFV(ratesConn)
                End If

                ' The cobe lists do not depend on the product, so they are read only on the first
                ' pass. AreLoaded is set after both lists succeed, so a failure makes the next
                ' Load read them again.
                If (Not AreLoaded) Then
                    log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, GFV/GFP, {0}", Reflection.MethodBase.GetCurrentMethod.ToString))
                    LoadCoverageCobes(ratesConn)
                    LoadBenefitCobes(ratesConn)
                    AreLoaded = True
                End If
                Finally
                ratesConn.Close()
                End Try

            End If
            ratesConn = Nothing
        Finally
            ' Runs on every exit path, so the timing line is written whether or not anything was
            ' loaded or an exception escaped.
            stopWatch.Stop()
            log.Info(String.Format("Perfstats : LOAD_RATES, GFV/GFP, {0}, {1}", Reflection.MethodBase.GetCurrentMethod.ToString, stopWatch.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the coverage cobe list with every row of the cobe table, converting the commission
    ''' and product text to enums. The list is assigned before reading, so a failure part-way leaves
    ''' a partial list in place.
    ''' </summary>
    Private Sub LoadCoverageCobes(ratesConn As OleDbConnection)
        CoverageCobesList = New List(Of CoverageCobe)
        Dim Cobe As CoverageCobe
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Const SelectStatement As String = "Select * from GFV_GFP_Cobes"

        cmd = ratesConn.CreateCommand()
        ' Both the command and the reader are disposed when reading finishes or fails; the
        ' connection itself is closed by Load.
        Using cmd
        cmd.CommandText = SelectStatement
        reader = cmd.ExecuteReader()
        Using reader

        Do While (reader.Read())
            Cobe = New CoverageCobe
            ' Product text that matches neither GFV nor GFP becomes the enum's default value
            ' through ReadAsProductType.
            Cobe.CommissionOption = ReadAsCommissionOption(reader("CommissionOptionEnum"))
            Cobe.Indexation = reader("Indexation")
            Cobe.Product = ReadAsProductType(reader("Product"))
            Cobe.TextValue = reader("Cobe")
            CoverageCobesList.Add(Cobe)
        Loop
        End Using
        End Using

    End Sub

    ''' <summary>
    ''' Builds the benefit cobe list in the same way, but with the extra escalation, lifelong cover,
    ''' occupation group, LTC and CI keys. Text columns go through ReadAsString.
    ''' </summary>
    Private Sub LoadBenefitCobes(ratesConn As OleDbConnection)
        BenefitCobesList = New List(Of BenefitCobe)
        Dim Cobe As BenefitCobe
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Const SelectStatement As String = "Select * from GFV_GFP_BenefitCobes"

        cmd = ratesConn.CreateCommand()
        Using cmd
        cmd.CommandText = SelectStatement
        reader = cmd.ExecuteReader()
        Using reader

        Do While (reader.Read())
            Cobe = New BenefitCobe
            Cobe.CommissionOption = ReadAsCommissionOption(reader("CommissionOptionEnum"))
            Cobe.Indexation = ReadAsString(reader("Indexation"))
            Cobe.Escalation = ReadAsString(reader("Escalation"))
            Cobe.LifeLongCover = ReadAsString(reader("LifeLongCover"))
            Cobe.Product = ReadAsProductType(reader("Product"))
            Cobe.OccupationGroup = ReadAsOccupationGroup(reader("Occupation_Group"))
            Cobe.TextValue = ReadAsString(reader("Cobe"))
            Cobe.LTC = ReadAsString(reader("LTC"))
            Cobe.CI = ReadAsString(reader("CI"))
            BenefitCobesList.Add(Cobe)
        Loop
        End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the cobe text for an exact match on commission option, product and indexation. It
    ''' needs a prior Load; otherwise the list is Nothing.
    ''' </summary>
    Friend Shared Function GetCoverageCobe(ByVal CommissionOption As CommissionOptions, _
         ByVal Indexation As String, ByVal Product As GF_Types) As String

        ' Find returns the first match in table order, so duplicate key rows resolve to the first
        ' one read. When nothing matches, Find yields the element type's default before TextValue
        ' is read.
        Return CoverageCobesList.Find(Function(p) p.CommissionOption = CommissionOption And p.Product = Product And p.Indexation = Indexation).TextValue

    End Function

    ''' <summary>
    ''' Same lookup as GetBenefitCobe's coverage counterpart, but all eight keys must match. The
    ''' string keys compare exactly as ReadAsString produced them when loading.
    ''' </summary>
    Friend Shared Function GetBenefitCobe(ByVal CommissionOption As CommissionOptions, _
         ByVal Indexation As String, ByVal Product As GF_Types, _
         ByVal Escalation As String, ByVal LifeLongCover As String, ByVal OccGroup As GFVOccupationalGroup, _
         ByVal LTC As String, ByVal CI As String) As String

        ' VB's And does not short-circuit, so every comparison is evaluated for each element. The
        ' result only differs in speed, not in which element matches.
        Return BenefitCobesList.Find(Function(p) p.CommissionOption = CommissionOption And p.Product = Product _
     And p.Indexation = Indexation And p.Escalation = Escalation And p.LifeLongCover = LifeLongCover _
      And p.OccupationGroup = OccGroup And p.LTC = LTC And p.CI = CI).TextValue

    End Function

    ''' <summary>
    ''' Checks the coverage cobe list only; benefit cobe codes are not searched.
    ''' </summary>
    Friend Shared Function IsCobe(ByVal Cobe As String) As Boolean

        Return CoverageCobesList.Exists(Function(p) p.TextValue = Cobe)

    End Function


    ''' <summary>
    ''' Maps the stored group text to the enum by comparing it with each member's name, for example
    ''' "Aplus" gives Aplus.
    ''' </summary>
    Private Shared Function ReadAsOccupationGroup(ByVal InputGroupString As Object) As GFVOccupationalGroup

        Dim GroupTextValue As String = ReadAsString(InputGroupString)

        Dim GroupEnumValue As GFVOccupationalGroup

        ' Text that matches no member, including different casing, falls through. GroupEnumValue
        ' then keeps the default value of the enum.
        Select Case GroupTextValue

            Case GFVOccupationalGroup.Aplus.ToString()

                GroupEnumValue = GFVOccupationalGroup.Aplus

            Case GFVOccupationalGroup.A.ToString()

                GroupEnumValue = GFVOccupationalGroup.A

            Case GFVOccupationalGroup.B.ToString()

                GroupEnumValue = GFVOccupationalGroup.B

            Case GFVOccupationalGroup.NA.ToString()

                GroupEnumValue = GFVOccupationalGroup.NA

        End Select

        Return GroupEnumValue

    End Function

    ''' <summary>
    ''' Accepts only the exact texts "GFV" and "GFP". Any other text returns the enum's default
    ''' value, because no Case assigns ProductType.
    ''' </summary>
    Private Shared Function ReadAsProductType(ByVal Product As String) As GF_Types

        Dim ProductType As GF_Types

        Select Case Product

            Case NameOf(GF_Types.GFV)

                ProductType = GF_Types.GFV

            Case NameOf(GF_Types.GFP)

                ProductType = GF_Types.GFP

        End Select

        Return ProductType

    End Function


    ''' <summary>
    ''' Reads the six GFV tables, covering smoker and non-smoker for groups A, B and A-plus. The
    ''' flag is set only after all six succeed, so a failure causes every table to be re-read next
    ''' time.
    ''' </summary>
    Private Sub LoadGFV(ByVal ratesConn As OleDbConnection)


        If Not AreGFVLoaded Then
            Dim SQLString As String
            SQLString = "SELECT * FROM GFV_Smoker_GroupA"
            dtGFV_Smoker_GroupA = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFV_Smoker_GroupB"
            dtGFV_Smoker_GroupB = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFV_Smoker_GroupAPlus"
            dtGFV_Smoker_GroupAPlus = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFV_NonSmoker_GroupA"
            dtGFV_NonSmoker_GroupA = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFV_NonSmoker_GroupB"
            dtGFV_NonSmoker_GroupB = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFV_NonSmoker_GroupAPlus"
            dtGFV_NonSmoker_GroupAPlus = ExecuteTable(ratesConn, SQLString)
            AreGFVLoaded = True
        End If

    End Sub

    ''' <summary>
    ''' Reads the six GFP group tables plus the two LTC tables and the CI table. GetLTCCalcRate and
    ''' GetCICalcRate rely on these tables, so they only work after a GFP load.
    ''' </summary>
    Private Sub LoadGFP(ByVal ratesConn As OleDbConnection)


        If Not AreGFPLoaded Then
            Dim SQLString As String
            SQLString = "SELECT * FROM GFP_Smoker_GroupA"
            dtGFP_Smoker_GroupA = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFP_Smoker_GroupB"
            dtGFP_Smoker_GroupB = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFP_Smoker_GroupAPlus"
            dtGFP_Smoker_GroupAPlus = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFP_NonSmoker_GroupA"
            dtGFP_NonSmoker_GroupA = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFP_NonSmoker_GroupB"
            dtGFP_NonSmoker_GroupB = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFP_NonSmoker_GroupAPlus"
            dtGFP_NonSmoker_GroupAPlus = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFP_LTC_Smoker"
            dtGFP_LTC_Smoker = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFP_LTC_NonSmoker"
            dtGFP_LTC_NonSmoker = ExecuteTable(ratesConn, SQLString)
            SQLString = "SELECT * FROM GFP_CI"
            dtGFP_CI = ExecuteTable(ratesConn, SQLString)
            AreGFPLoaded = True
        End If

    End Sub


    ''' <summary>
    ''' Returns the data table based on the product type, Occupational Group and smoker/nonsmoker indicator
    ''' </summary>
    Private Function getDataTable(ByVal ProductType As GF_Types, _
                ByVal bSmoke As Boolean, ByVal iOccupationalGroup As GFVOccupationalGroup) _
                As DataTable
        ' Only groups A, B and A-plus have tables. For NA or any other group, or for a product
        ' outside both cases, nothing is assigned and the function returns Nothing.
        Select Case ProductType
            Case GF_Types.GFV
                'Get the group
                Dim WorkTable As DataTable
                If bSmoke Then
                    Select Case iOccupationalGroup
                        Case GFVOccupationalGroup.A
                            WorkTable = dtGFV_Smoker_GroupA
                        Case GFVOccupationalGroup.B
                            WorkTable = dtGFV_Smoker_GroupB
                        Case GFVOccupationalGroup.Aplus
                            WorkTable = dtGFV_Smoker_GroupAPlus
                    End Select
                Else
                    Select Case iOccupationalGroup
                        Case GFVOccupationalGroup.A
                            WorkTable = dtGFV_NonSmoker_GroupA
                        Case GFVOccupationalGroup.B
                            WorkTable = dtGFV_NonSmoker_GroupB
                        Case GFVOccupationalGroup.Aplus
                            WorkTable = dtGFV_NonSmoker_GroupAPlus
                    End Select
                End If
                getDataTable = WorkTable

            Case GF_Types.GFP
                'Get the group
                Dim WorkTable As DataTable
                If bSmoke Then
                    Select Case iOccupationalGroup
                        Case GFVOccupationalGroup.A
                            WorkTable = dtGFP_Smoker_GroupA
                        Case GFVOccupationalGroup.B
                            WorkTable = dtGFP_Smoker_GroupB
                        Case GFVOccupationalGroup.Aplus
                            WorkTable = dtGFP_Smoker_GroupAPlus
                    End Select
                Else
                    Select Case iOccupationalGroup
                        Case GFVOccupationalGroup.A
                            WorkTable = dtGFP_NonSmoker_GroupA
                        Case GFVOccupationalGroup.B
                            WorkTable = dtGFP_NonSmoker_GroupB
                        Case GFVOccupationalGroup.Aplus
                            WorkTable = dtGFP_NonSmoker_GroupAPlus
                    End Select
                End If
                getDataTable = WorkTable

        End Select

    End Function

    ''' <summary>
    ''' Builds the row filter used by the lookups, which key on the age next birthday; for example,
    ''' age last 40 gives "Age = 41".
    ''' </summary>
    Private Function RateLookupQuery(ByVal iAgeLast As Integer) As String
        Return ("Age = " & (iAgeLast + 1))
    End Function

    ''' <summary>
    ''' Returns the cessation-age prefix of a column name, for example SixtyTwo gives "CA62". Any
    ''' other value returns an empty string.
    ''' </summary>
    Private Function ColumnNameAgePart(ByVal iRetirementAge As CessationAge) As String

        Dim colAgePart As String = String.Empty

        Select Case iRetirementAge
            Case CessationAge.FiftyFive
                colAgePart = "CA55"
            Case CessationAge.Sixty
                colAgePart = "CA60"
            Case CessationAge.SixtyFive
                colAgePart = "CA65"
            Case CessationAge.SixtySeven
                colAgePart = "CA67"
            Case CessationAge.SixtyTwo
                colAgePart = "CA62"

        End Select


        Return colAgePart

    End Function

    ''' <summary>
    ''' Maps the deferred period to "DP0", "DP6" or "DP12". An unlisted code yields an empty
    ''' segment.
    ''' </summary>
    Private Function ColumnNameDefferedPart(ByVal DeferredPeriodCode As GFVDeferredPeriodCode) As String

        Dim colDeferredPart As String = String.Empty

        Select Case DeferredPeriodCode
            Case GFVDeferredPeriodCode.None
                colDeferredPart = "DP0"
            Case GFVDeferredPeriodCode.SixMonths
                colDeferredPart = "DP6"
            Case GFVDeferredPeriodCode.Year
                colDeferredPart = "DP12"

        End Select


        Return colDeferredPart

    End Function

    ''' <summary>
    ''' Lifelong cover always gives "LEV_LL", whatever the escalation. Otherwise None gives "LEV"
    ''' and ThreePercent gives "INC", and any other escalation gives an empty segment.
    ''' </summary>
    Private Function ColumnNameIndexingPart(ByVal IsLifeLongCoverSelected As Boolean, _
                                     ByVal PostClaimEscalation As GFVPostClaimEscalation) As String

        Dim colIndexingPart As String = String.Empty

        If (IsLifeLongCoverSelected) Then

            colIndexingPart = "LEV_LL"

        ElseIf (Not IsLifeLongCoverSelected) Then

            Select Case PostClaimEscalation
                Case GFVPostClaimEscalation.None
                    colIndexingPart = "LEV"

                Case GFVPostClaimEscalation.ThreePercent
                    colIndexingPart = "INC"
            End Select

        End If

        Return colIndexingPart

    End Function

    ''' <summary>
    ''' Choosing long-term care gives "LEV_LL" whatever the other flags are. Without it, a
    ''' lifelong-cover quote falls through both branches and gets an empty segment. Otherwise the
    ''' result is "LEV" or "INC", as for the non-LTC columns.
    ''' </summary>
    Private Function LTCColumnNameIndexingPart(ByVal Benefits As Benefits, ByVal IsLifeLongCoverSelected As Boolean, _
                                    ByVal PostClaimEscalation As GFVPostClaimEscalation) As String

        Dim colIndexingPart As String = String.Empty

        If (Benefits.HasLongTermCare) Then

            colIndexingPart = "LEV_LL"

        ElseIf (Not IsLifeLongCoverSelected) Then

            Select Case PostClaimEscalation
                Case GFVPostClaimEscalation.None
                    colIndexingPart = "LEV"

                Case GFVPostClaimEscalation.ThreePercent
                    colIndexingPart = "INC"
            End Select

        End If

        Return colIndexingPart

    End Function

    ''' <summary>
    ''' Only Commission100 and Commission0 have segments, "100" and "0". Other options produce an
    ''' empty segment and therefore a column name that is unlikely to exist.
    ''' </summary>
    Private Function ColumnNameCommissionPart(ByVal PartSurrs As CommissionOptions) As String


        Dim colCommissionPart As String = String.Empty

        Select Case PartSurrs
            Case CommissionOptions.Commission100
                colCommissionPart = "100"
            Case CommissionOptions.Commission0
                colCommissionPart = "0"
        End Select

        Return colCommissionPart

    End Function


    ''' <summary>
    ''' Joins the four segments with underscores. For example, cessation at 65, no deferred period,
    ''' no lifelong cover, three percent escalation and Commission100 give "CA65_DP0_INC_100". An
    ''' empty segment still keeps its underscores, as in "CA65_DP0__100".
    ''' </summary>
    Private Function RateLookUpColumnName(ByVal iRetirementAge As CessationAge, ByVal PartSurrs As CommissionOptions, _
                                          ByVal IsLifeLongCoverSelected As Boolean, ByVal PostClaimEscalation As GFVPostClaimEscalation, ByVal DeferredPeriodCode As GFVDeferredPeriodCode) As String

        Return ColumnNameAgePart(iRetirementAge) & "_" & _
                ColumnNameDefferedPart(DeferredPeriodCode) & "_" & _
                ColumnNameIndexingPart(IsLifeLongCoverSelected, PostClaimEscalation) & "_" & _
                ColumnNameCommissionPart(PartSurrs)

    End Function

    ''' <summary>
    ''' Same pattern as RateLookUpColumnName, but the indexing segment comes from
    ''' LTCColumnNameIndexingPart. For example, LTC selected with age 60, a six-month deferred
    ''' period and Commission0 gives "CA60_DP6_LEV_LL_0".
    ''' </summary>
    Private Function LTCRateLookUpColumnName(ByVal iRetirementAge As CessationAge, ByVal PartSurrs As CommissionOptions, _
                                             ByVal Benefits As Benefits, ByVal IsLifeLongCoverSelected As Boolean, _
                                             ByVal PostClaimEscalation As GFVPostClaimEscalation, _
                                             ByVal DeferredPeriodCode As GFVDeferredPeriodCode) As String

        Return ColumnNameAgePart(iRetirementAge) & "_" & _
                ColumnNameDefferedPart(DeferredPeriodCode) & "_" & _
                LTCColumnNameIndexingPart(Benefits, IsLifeLongCoverSelected, PostClaimEscalation) & "_" & _
                ColumnNameCommissionPart(PartSurrs)

    End Function

    ''' <summary>
    ''' CI columns have no deferred or indexing segments, only smoker status. For example, cessation
    ''' at 60, smoker and Commission0 give "CA60_S_0"; the non-smoker form is "CA60_NS_0".
    ''' </summary>
    Private Function CIRateLookUpColumnName(ByVal iRetirementAge As CessationAge, ByVal PartSurrs As CommissionOptions, _
                                            ByVal bSmoke As Boolean) As String

        If (bSmoke) Then

            Return ColumnNameAgePart(iRetirementAge) & "_S_" & ColumnNameCommissionPart(PartSurrs)
        Else

            Return ColumnNameAgePart(iRetirementAge) & "_NS_" & ColumnNameCommissionPart(PartSurrs)
        End If

    End Function

    ''' <summary>
    ''' Returns a table rather than a name. Both tables are Nothing until a GFP load has run.
    ''' </summary>
    Private Function LTCRateLookupTableName(ByVal bSmoke As Boolean) As DataTable

        If (bSmoke) Then

            Return dtGFP_LTC_Smoker
        End If

        Return dtGFP_LTC_NonSmoker

    End Function

    ''' <summary>
    ''' Finds the table for the product, smoker status and group, filters it to age last plus one,
    ''' and reads the built column. When no row matches, the function returns 0, the default of
    ''' Decimal.
    ''' </summary>
    Friend Function GetGFVCalcRate(ByVal iRetirementAge As CessationAge, ByVal ProductType As GF_Types, _
            ByVal bSmoke As Boolean, ByVal iOccupationalGroup As GFVOccupationalGroup, _
            ByVal iAgeLast As Integer, ByVal PartSurrs As CommissionOptions, _
            ByVal IsLifeLongCoverSelected As Boolean, ByVal PostClaimEscalation As GFVPostClaimEscalation, _
            ByVal DeferredPeriodCode As GFVDeferredPeriodCode) As Decimal

        Dim WorkTable As DataTable
        WorkTable = getDataTable(ProductType, bSmoke, iOccupationalGroup)
        ' DataTable.Select parses the filter text, so the table needs an Age column. An unknown
        ' column name in the next step throws only when a row is read.
        Dim CurrentRows() As DataRow = WorkTable.Select("Age = " & (iAgeLast + 1))
        Dim RateLookUpColumn As String = RateLookUpColumnName(iRetirementAge, _
               PartSurrs, IsLifeLongCoverSelected, PostClaimEscalation, DeferredPeriodCode)
        ' If several rows share the age, each one overwrites the result, so the last one returned
        ' by Select wins. The cell is converted implicitly to Decimal, so a non-numeric cell would
        ' throw.
        For Each theRow As DataRow In CurrentRows
            GetGFVCalcRate = theRow.Item(RateLookUpColumn)
        Next

    End Function

    ''' <summary>
    ''' Reads the single CI table by age next birthday and smoker-specific column. It returns 0 when
    ''' no row has that age.
    ''' </summary>
    Friend Function GetCICalcRate(ByVal iRetirementAge As CessationAge, ByVal iAgeLast As Integer, _
                ByVal PartSurrs As CommissionOptions, ByVal bSmoke As Boolean) As Decimal

        Dim CurrentRows() As DataRow = dtGFP_CI.Select("Age = " & (iAgeLast + 1))
        Dim CIRateLookUpColumn As String = CIRateLookUpColumnName(iRetirementAge, _
                PartSurrs, bSmoke)

        For Each theRow As DataRow In CurrentRows
            GetCICalcRate = theRow.Item(CIRateLookUpColumn)
        Next
    End Function

    ''' <summary>
    ''' Picks the smoker or non-smoker LTC table and reads the LTC column for age last plus one. As
    ''' with the other lookups, the last matching row wins and 0 is returned when none match.
    ''' </summary>
    Friend Function GetLTCCalcRate(ByVal iRetirementAge As CessationAge, _
       ByVal bSmoke As Boolean, ByVal iAgeLast As Integer, ByVal PartSurrs As CommissionOptions, _
       ByVal Benefits As Benefits, ByVal IsLifeLongCoverSelected As Boolean, _
       ByVal PostClaimEscalation As GFVPostClaimEscalation, ByVal DeferredPeriodCode As GFVDeferredPeriodCode) As Decimal

        Dim WorkTable As DataTable
        WorkTable = LTCRateLookupTableName(bSmoke)
        Dim CurrentRows() As DataRow = WorkTable.Select("Age = " & (iAgeLast + 1))
        Dim RateLookUpColumn As String = LTCRateLookUpColumnName(iRetirementAge, _
               PartSurrs, Benefits, IsLifeLongCoverSelected, PostClaimEscalation, DeferredPeriodCode)
        For Each theRow As DataRow In CurrentRows
            GetLTCCalcRate = theRow.Item(RateLookUpColumn)
        Next

    End Function

End Class
