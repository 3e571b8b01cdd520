' Builds, once per instance, the SQL commands for the CreditorRegistry table, joined as needed to
' Creditor, Building, CreditorClaim, ManagerProcedure and Contact. Registry rows form chains
' through root_id, prev_id and next_id, and several commands repair or clear those links or change
' queue and part for a whole chain at once. Shared static queue filters keep the numbering
' commands and the selection commands in agreement. SQL that differs by dialect is chosen from the
' connection type during construction. The three functions at the end build a fresh command with
' its value already bound on each call.
Imports GALRIRIX.AMA.Data
Imports System.Data
Imports System.Text

Imports GARTARO.Domain
Imports GALRIRIX.GARTARO.Data.Filters

Namespace Global.GALRIRIX.AMA.Data.DAO
Public Class CreditorRegistryDAO
    Inherits BaseDAO

    ''' <summary>
    ''' InitializeComponent fills these fields during construction. Most get no parameter objects
    ''' there, so callers must bind them in placeholder order before running the command; for this
    ''' one the order is manproc_id, queue, part.
    ''' </summary>
    Friend WithEvents selectByQueueCommand As IDbCommand
    Friend WithEvents selectWithPenaltyCommand As IDbCommand
    Friend WithEvents selectWithPenaltyCommand2 As IDbCommand
    Friend WithEvents selectWithPenaltyCommandOutOfRegistryThird As IDbCommand
    Friend WithEvents selectWithPenaltyCommandOutOfRegistryFourth As IDbCommand
    Friend WithEvents selectWithPenaltyCommandPriorLiquidationQuota As IDbCommand
    Friend WithEvents selectByCreditorCommand As IDbCommand
    Friend WithEvents selectQueueByCreditorCommand As IDbCommand
    ''' <summary>
    ''' The building-assembly commands match queue 3 or 10 with part 1 or 2, or queue 100. The
    ''' group-claims variants keep only registry rows that have a claim with a non-null
    ''' claim_group_id.
    ''' </summary>
    Friend WithEvents selectAllFirstSecondPartsCommand As IDbCommand
    Friend WithEvents selectWithGroupClaimsFirstSecondPartsCommand As IDbCommand
    Friend WithEvents selectAllForBuildingAssemblyCommand As IDbCommand
    Friend WithEvents selectWithGroupClaimsForBuildingAssemblyCommand As IDbCommand
    Friend WithEvents selectByCreditorAllCommand As IDbCommand
    Public WithEvents selectByQueueAllCommand As IDbCommand
    Public WithEvents selectByDeptorAndQueueAllCommand As IDbCommand
    Public WithEvents selectCurrentCommand As IDbCommand
    Public WithEvents selectBuildingsCommand As IDbCommand
    Public WithEvents selectByIdBuildingsCommand As IDbCommand
    Friend WithEvents selectCountByBuildingCommand As IDbCommand
    Public WithEvents selectCreditorsByBuildingCommand As IDbCommand
    Public WithEvents selectByCreditorForBuildingsCommand As IDbCommand
    Public WithEvents selectBuildingsByIdBuildingCommand As IDbCommand
    ''' <summary>
    ''' These take MAX(creditor_no) within one numbering series. On an empty series SQL MAX returns
    ''' NULL, so the caller gets DBNull rather than 0.
    ''' </summary>
    Friend WithEvents selectNextNumberCommand As IDbCommand
    Friend WithEvents selectNextNumberForOutOfRegisterCommand As IDbCommand
    Friend WithEvents selectNextNumberForPriorLiquidationQuotaCommand As IDbCommand
    Friend WithEvents selectNextNumberForBuilding As IDbCommand
    ''' <summary>
    ''' The per-contact MAX commands below return that contact's existing number in a series. DBNull
    ''' means the contact has no row in it yet.
    ''' </summary>
    Friend WithEvents selectNextNumberLineCommand As IDbCommand
    Friend WithEvents selectCreditorNumberCommand As IDbCommand
    Friend WithEvents selectCreditorNumberForBuildingCommand As IDbCommand
    Friend WithEvents selectCreditorNumberOutOfRegister As IDbCommand
    Friend WithEvents selectCreditorNumberPriorLiquidationQuota As IDbCommand
    Friend WithEvents selectCountByDeptorCommand As IDbCommand
    Friend WithEvents selectCountByCreditorCommand As IDbCommand
    Friend WithEvents selectAllCreditorListQ3Command As IDbCommand
    ''' <summary>
    ''' The same predicate as deleteWithNoClaimCommand: chain heads (registry_id = root_id) with no
    ''' CreditorClaim row.
    ''' </summary>
    Public WithEvents selectWithNoClaimCommand As IDbCommand
    Public WithEvents selectAllByRegistryCommand As IDbCommand
    Public WithEvents selectIncludedByQueuePartAndDate As IDbCommand
    Public WithEvents selectCountIncludedThirdQueueByDate As IDbCommand
    Public WithEvents selectCountIncludedForBuildingAssembly As IDbCommand
    Public WithEvents selectIncludedBuildingByDate As IDbCommand
    Public WithEvents selectCountIncludedForBuildingId As IDbCommand

    Friend WithEvents updateAuthorCommand As IDbCommand
    ''' <summary>
    ''' Has no parameters and touches every row whose root_id is null, making each one its own chain
    ''' head.
    ''' </summary>
    Public WithEvents updateIsRootCommand As IDbCommand
    ''' <summary>
    ''' Clears the links of every row in one chain; root_id is kept.
    ''' </summary>
    Public WithEvents updatePrevNextToNullForAllCommand As IDbCommand
    ''' <summary>
    ''' Also clears root_id for a whole procedure. updateIsRootCommand and updatePrevCommand rebuild
    ''' only null values afterwards. updatePrevCommand sets a row's prev_id to the row whose next_id
    ''' names it, and it has Access and PostgreSQL forms; any other connection type makes the
    ''' constructor throw NotSupportedException.
    ''' </summary>
    Public WithEvents updateLinksToNullForAllCommand As IDbCommand
    Public WithEvents updatePrevCommand As IDbCommand
    ''' <summary>
    ''' Both queue updates filter on root_id, so given a chain head they move every row of that
    ''' chain together.
    ''' </summary>
    Public WithEvents updateQueueCommand As IDbCommand
    Public WithEvents updateQueueAndPartCommand As IDbCommand
    ''' <summary>
    ''' Removes a chain's non-head rows and keeps the row with registry_id = root_id.
    ''' </summary>
    Public WithEvents deleteArchByRootId As IDbCommand
    Public WithEvents deleteWithNoClaimCommand As IDbCommand
    Public WithEvents selectAllByManProcIdCommand As IDbCommand
    ''' <summary>
    ''' Leaves out rows where part is 0 and queue is between 11 and 15 inclusive. Other rows in that
    ''' queue range still appear.
    ''' </summary>
    Public WithEvents selectAllByManProcIdWithoutCurrentCommand As IDbCommand
    Public WithEvents selectRegistryByContactIdCommand As IDbCommand
    Public WithEvents selectRegistryByBuildingAndContactIdCommand As IDbCommand
    Public WithEvents selectByGroupIdWithoutCurrentCommand As IDbCommand
    Public WithEvents updateDateInAndNumberCommand As IDbCommand
    Public WithEvents selectByManProcIdAndContactId As IDbCommand
    Public WithEvents updateIsMovedCommand As IDbCommand
    ''' <summary>
    ''' Detaches one row completely: its links and its building_id become NULL.
    ''' </summary>
    Public WithEvents updatePrevNextRootBuildingIdToNull As IDbCommand
    ''' <summary>
    ''' Команда выборки всех кредиторов в реестре которые не включены ни в один график(исключение при поиска кредиторов у которых нет участия в собраниях)
    ''' </summary>
    ''' <remarks></remarks>
    Public WithEvents selectNotIncludedCreditorsInQueueCommand As IDbCommand

    ''' <summary>
    ''' A row is a chain head when its root_id equals its own registry_id.
    ''' </summary>
    Public Const IsRegistryRoot As String = "CR.root_id=CR.registry_id"

    ''' <summary>
    ''' Matches queue 41 through 44 inclusive; the out-of-register numbering commands use this range
    ''' as their own series.
    ''' </summary>
    Public Shared IsOutOfRegistry As String = String.Format("(queue>={0} AND queue<={1})", 41, 44)
    Public Shared IsPriorLiquidationQuota As String = String.Format("(queue = {0})", 50)

    ''' <summary>
    ''' Matches queue values below 11. For example, a row with queue 10 belongs to the basic
    ''' numbering series and one with queue 11 does not.
    ''' </summary>
    Public Shared IsBasic As String = String.Format("queue < {0}", 11)
    ''' <summary>
    ''' Concatenating the integer gives the text "queue=100".
    ''' </summary>
    Public Shared IsBuilding As String = "queue=" & 100

    ''' <summary>
    ''' {0} receives a queue value. The inner join keeps only registry rows whose claims reference
    ''' another claim by claim_id or by claim_group_id; UNION and GROUP BY remove duplicate ids.
    ''' name_grid shows the creditor's short name, or its full name when that is empty, for chain
    ''' heads and moved rows, and shows CR.name otherwise.
    ''' </summary>
    Private Shared SelectWithPenaltyCommandText As String =
            "SELECT CR.*, C.name AS _name, C.author, (CR.queue = {0}) = True as _isPercent, " &
            "iif(CR.registry_id = CR.root_id OR CR.is_moved = true, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname), CR.name) as name_grid, " &
            "C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " &
            "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " &
            "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites, " &
            "C.inn AS _inn " &
            "FROM (CreditorRegistry CR INNER JOIN " &
            "    (SELECT CCS.registry_id FROM " &
            "        (SELECT CC.registry_id FROM CreditorClaim CC INNER JOIN CreditorClaim CC2 ON CC.claim_ref_id = CC2.claim_id " &
            "        UNION " &
            "        SELECT CC.registry_id FROM CreditorClaim CC INNER JOIN CreditorClaim CC2 ON CC.claim_ref_id = CC2.claim_group_id) CCS " &
            "    GROUP BY CCS.registry_id) CRP ON CRP.registry_id = CR.registry_id) " &
            "INNER JOIN Creditor C ON CR.contact_id = C.contact_id" &
            " WHERE CR.manproc_id=@manproc_id AND CR.queue=@queue"

    ''' <summary>
    ''' Has no WHERE and ends with a space so callers can append one. _building_name joins the parts
    ''' with Access '&amp;'; number 3 and name "A" give "№3. A".
    ''' </summary>
    Private Shared SelectBuildingsBaseTxt As String =
                    "SELECT DISTINCT CR.*, C.name AS _name, C.author, " &
                        "iif(CR.registry_id = CR.root_id OR CR.is_moved = true, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname), CR.name) AS name_grid, " &
                        "C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " &
                        "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " &
                            "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites, " &
                        "C.ogrn AS _ogrn, C.email AS _email, C.type_id AS _type, '№' & B.number & '. ' & B.name as _building_name " &
                    "FROM ((CreditorRegistry CR " &
                        "INNER JOIN Creditor C ON CR.contact_id=C.contact_id) " &
                        "INNER JOIN Building B ON CR.building_id=B.building_id) "
    ''' <summary>
    ''' note and name are quoted as [note] for Access and as "note" for other connection types. The
    ''' insert and update texts embed these results.
    ''' </summary>
    Private Function NoteFieldName() As String
        Return IIf(DB.GetConnectionType(Me.conn) = DB.DBConnectionType.MsAccess, "[note]", """note""")
    End Function
    Private Function NameFieldName() As String
        Return IIf(DB.GetConnectionType(Me.conn) = DB.DBConnectionType.MsAccess, "[name]", """name""")
    End Function
    ''' <summary>
    ''' The base constructor must run first because InitializeComponent reads Me.conn to choose the
    ''' SQL dialect.
    ''' </summary>
    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        '
        'oleDBDA
        '
        oleDBDA.TableMappings.Add("Table", "CreditorRegistry")
        '
        'selectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM CreditorRegistry")
        Me.selectByQueueCommand = Me.CreateDbCommand(
    "SELECT CR.*, C.name AS _name, C.author, " _
                & "iif(CR.registry_id = CR.root_id OR CR.is_moved = true, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname), CR.name) AS name_grid, " _
                & "C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " _
                & "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " _
                & "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites, " _
                & "C.inn AS _inn " _
            & "FROM CreditorRegistry CR INNER JOIN Creditor C ON CR.contact_id=C.contact_id " _
            & "WHERE CR.manproc_id=? AND CR.queue=? AND CR.part=?")

        Me.selectWithPenaltyCommand = Me.CreateDbCommand(String.Format(SelectWithPenaltyCommandText, 3))
        Me.selectWithPenaltyCommand2 = Me.CreateDbCommand(String.Format(SelectWithPenaltyCommandText, 10))

        Me.selectWithPenaltyCommandOutOfRegistryThird = Me.CreateDbCommand(String.Format(SelectWithPenaltyCommandText, CByte(43)))
        Me.selectWithPenaltyCommandOutOfRegistryFourth = Me.CreateDbCommand(String.Format(SelectWithPenaltyCommandText, CByte(44)))
        Me.selectWithPenaltyCommandPriorLiquidationQuota = Me.CreateDbCommand(String.Format(SelectWithPenaltyCommandText, CByte(50)))

        Me.selectByCreditorCommand = Me.CreateDbCommand(
            "SELECT CR.*, C.name AS _name, C.author FROM CreditorRegistry CR INNER JOIN " & _
                "Creditor C ON CR.contact_id=C.contact_id" & _
            " WHERE CR.manproc_id=? AND CR.queue=? AND CR.part=? AND CR.contact_id=?")

        Me.selectQueueByCreditorCommand = Me.CreateDbCommand("SELECT CR.queue AS queue, MP.name AS name, MP.procedure_id AS procedure_id" & _
            " FROM CreditorRegistry CR INNER JOIN " & _
            "(SELECT * FROM ManagerProcedure MP LEFT JOIN Deptor D ON MP.deptor_id = D.deptor_id) MP ON CR.manproc_id = MP.manproc_id" & _
            " WHERE CR.contact_id=?")

        Me.selectAllFirstSecondPartsCommand = Me.CreateDbCommand("SELECT CR.*, C.name AS _name, C.author FROM CreditorRegistry CR INNER JOIN " & _
               "Creditor C ON CR.contact_id=C.contact_id" & _
            " WHERE CR.manproc_id=? AND CR.queue=? AND (CR.part=1 OR CR.part=2)")

        Me.selectWithGroupClaimsFirstSecondPartsCommand = Me.CreateDbCommand("SELECT CR.*, C.name AS _name, C.author FROM CreditorRegistry CR INNER JOIN " & _
               "Creditor C ON CR.contact_id=C.contact_id" & _
            " WHERE CR.manproc_id=? AND CR.queue=? AND (CR.part=1 OR CR.part=2) AND CR.registry_id IN (SELECT DISTINCT registry_id FROM CreditorClaim WHERE claim_group_id IS NOT NULL)")

        Me.selectAllForBuildingAssemblyCommand = Me.CreateDbCommand("SELECT CR.*, C.name AS _name, C.author FROM CreditorRegistry CR INNER JOIN " & _
               "Creditor C ON CR.contact_id=C.contact_id" & _
            " WHERE CR.manproc_id=? AND (((CR.queue=10 OR CR.queue=3) AND (CR.part=1 OR CR.part=2)) OR CR.queue=100)")

        Me.selectWithGroupClaimsForBuildingAssemblyCommand = Me.CreateDbCommand("SELECT CR.*, C.name AS _name, C.author FROM CreditorRegistry CR INNER JOIN " & _
                                                                                "Creditor C ON CR.contact_id=C.contact_id" & _
                                                                                " WHERE CR.manproc_id=? AND (((CR.queue=10 OR CR.queue=3) AND (CR.part=1 OR CR.part=2)) OR CR.queue=100) AND CR.registry_id IN (SELECT DISTINCT registry_id FROM CreditorClaim WHERE claim_group_id IS NOT NULL)")

        Me.selectByCreditorAllCommand = Me.CreateDbCommand("SELECT CR.*, C.name AS _name, C.author FROM CreditorRegistry CR INNER JOIN " & _
               "Creditor C ON CR.contact_id=C.contact_id" & _
            " WHERE CR.manproc_id=? AND CR.contact_id=?")

        Me.selectNextNumberCommand = Me.CreateDbCommand("SELECT MAX(creditor_no) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND " & IsBasic)

        Me.selectNextNumberForOutOfRegisterCommand = Me.CreateDbCommand("SELECT MAX(creditor_no) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND " & IsOutOfRegistry)

        Me.selectNextNumberForPriorLiquidationQuotaCommand = Me.CreateDbCommand("SELECT MAX(creditor_no) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND " & IsPriorLiquidationQuota)

        Me.selectNextNumberForBuilding = Me.CreateDbCommand("SELECT MAX(creditor_no) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND building_id = @building_id")

        Me.selectNextNumberLineCommand = Me.CreateDbCommand("SELECT MAX(number_line) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND queue=@queue AND part=@part")

        Me.selectCreditorNumberCommand = Me.CreateDbCommand("SELECT MAX(creditor_no) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND contact_id=@contact_id AND " & IsBasic)

        Me.selectCreditorNumberForBuildingCommand = Me.CreateDbCommand("SELECT MAX(creditor_no) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND contact_id=@contact_id AND building_id = @building_id")

        Me.selectCreditorNumberOutOfRegister = Me.CreateDbCommand("SELECT MAX(creditor_no) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND contact_id=@contact_id AND " & IsOutOfRegistry)

        Me.selectCreditorNumberPriorLiquidationQuota = Me.CreateDbCommand("SELECT MAX(creditor_no) FROM CreditorRegistry WHERE manproc_id=@manproc_id AND contact_id=@contact_id AND " & IsPriorLiquidationQuota)

        Me.selectCountByDeptorCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM CreditorRegistry WHERE deptor_id=@deptor_id ")

        Me.selectCountByCreditorCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM CreditorRegistry WHERE contact_id=@contact_id ")


        Me.SelectCommand = Me.CreateDbCommand(
             "SELECT CR.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, C.author, " _
                & "C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " _
                & "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " _
            & "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites, " _
            & "C.inn AS _inn, C.type_id AS _type " _
            & "FROM CreditorRegistry CR INNER JOIN Creditor C ON CR.contact_id=C.contact_id " _
            & "WHERE registry_id=?")

        Me.selectByQueueAllCommand = Me.CreateDbCommand(
            "SELECT CR.*, C.name AS _name, C.author, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " & _
                    "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " & _
                    "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites " & _
                "FROM CreditorRegistry CR INNER JOIN " & _
                    "Creditor C ON CR.contact_id=C.contact_id" & _
                " WHERE CR.manproc_id=? AND CR.queue=?")

        Me.selectByDeptorAndQueueAllCommand = Me.CreateDbCommand(
            "SELECT CR.* FROM CreditorRegistry CR INNER JOIN " & _
                    "ManagerProcedure MP ON CR.manproc_id = MP.manproc_id" & _
                " WHERE MP.deptor_id=? AND CR.queue=?")

        Me.selectCurrentCommand = Me.CreateDbCommand(
            "SELECT CR.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, C.author, " & _
                       "C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " & _
                       "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " & _
                       "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites " & _
            "FROM CreditorRegistry CR INNER JOIN " & _
                        "Creditor C ON CR.contact_id=C.contact_id" & _
            " WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsCurrent & " ORDER BY cr.date_in")

        Me.selectBuildingsCommand = Me.CreateDbCommand(
            SelectBuildingsBaseTxt &
            "WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsBuildings)

        Me.selectByIdBuildingsCommand = Me.CreateDbCommand(
            "SELECT DISTINCT CR.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, C.author, " _
                & "iif(CR.registry_id = CR.root_id OR CR.is_moved = true, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname), CR.name) AS name_grid, " _
                & "C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " _
                & "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " _
                & "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites, " _
                & "C.ogrn AS _ogrn, C.email AS _email, C.type_id AS _type, '№' & B.number & '. ' & B.name as _building_name " _
            & "FROM ((CreditorRegistry CR " _
                & "INNER JOIN Creditor C ON CR.contact_id=C.contact_id) " _
                & "INNER JOIN Building B ON CR.building_id=B.building_id) " _
            & "WHERE CR.registry_id=? AND " & CreditorClaimDAO.IsBuildings)

        Me.selectCreditorsByBuildingCommand = Me.CreateDbCommand(
            SelectBuildingsBaseTxt &
            "WHERE CR.building_id=? AND CR.date_in<=? AND " & CreditorClaimDAO.IsBuildings)

        Me.selectCountByBuildingCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM CreditorRegistry WHERE building_id=@building_id ")


        Me.selectByCreditorForBuildingsCommand = Me.CreateDbCommand("SELECT CR.*, C.name AS _name, C.author FROM (CreditorRegistry CR INNER JOIN " & _
                "Creditor C ON CR.contact_id=C.contact_id) WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.building_id=? AND " & CreditorClaimDAO.IsBuildings)

        Me.selectBuildingsByIdBuildingCommand = Me.CreateDbCommand(
            SelectBuildingsBaseTxt &
            "WHERE CR.manproc_id=? AND CR.building_id=? AND " & CreditorClaimDAO.IsBuildings)

        Me.selectWithNoClaimCommand = Me.CreateDbCommand(
            "SELECT CR.* " & _
            "FROM CreditorRegistry CR " & _
            "WHERE CR.registry_id = CR.root_id AND NOT EXISTS(SELECT * FROM CreditorClaim CC WHERE CC.registry_id=CR.registry_id)")

        Me.selectAllByRegistryCommand = Me.CreateDbCommand(
                "SELECT * FROM CreditorRegistry WHERE root_id = @registry_id OR registry_id = @registry_id OR prev_id = @registry_id OR next_id = @registry_id"
              )

        Me.selectAllByManProcIdCommand = Me.CreateDbCommand(
            "SELECT CR.*, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.name AS _name " & _
            "FROM CreditorRegistry CR INNER JOIN Creditor C ON CR.contact_id=C.contact_id " & _
            "WHERE CR.manproc_id = @manproc_id")

        Me.selectAllByManProcIdWithoutCurrentCommand = Me.CreateDbCommand(
            "SELECT CR.*, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, " &
            "IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, C.post_index2 AS _post_index2, " &
            "C.region2 AS _region2, C.city2 AS _city2, C.a_address2 AS _a_address2 " &
            "FROM CreditorRegistry CR INNER JOIN Creditor C ON CR.contact_id=C.contact_id " &
            "WHERE CR.manproc_id = @manproc_id And Not (CR.part = 0 And CR.queue >= 11 And CR.queue <= 15)")

        Me.selectByManProcIdAndContactId = Me.CreateDbCommand(
            "SELECT CR.* FROM CreditorRegistry CR " & _
            "WHERE CR.manproc_id = @manproc_id AND CR.contact_id = @contact_id")

        Me.selectIncludedByQueuePartAndDate = CreateDbCommand(
            "SELECT DISTINCT C.* " & _
            "FROM Contact C INNER JOIN (CreditorRegistry CR " & _
                "INNER JOIN CreditorClaim CC ON CR.registry_id = CC.registry_id) " & _
            "ON C.contact_id = CR.contact_id " & _
            "WHERE CC.include=TRUE AND CC.exclude_date IS NULL AND CC.next_id IS NULL AND " & _
                "CR.manproc_id=@manproc_id AND CR.queue=@queue AND CR.part=@part AND " & _
                "CC.date_in<=@finally_date AND CC.status IS NULL")

        ' Количество включенных кредиторов в третью очередь для конкретной даты
        Me.selectCountIncludedThirdQueueByDate = CreateDbCommand(
            "SELECT COUNT(*) FROM (" & _
            "SELECT DISTINCT C.* " & _
            "FROM Contact C INNER JOIN (CreditorRegistry CR " & _
                "INNER JOIN CreditorClaim CC ON CR.registry_id = CC.registry_id) " & _
            "ON C.contact_id = CR.contact_id " & _
            "WHERE CC.include=TRUE AND CC.exclude_date IS NULL AND CC.next_id IS NULL AND " & _
                "CR.manproc_id=@manproc_id AND CR.queue=3 AND (CR.part=1 OR CR.part=2) AND " & _
                "CC.date_in<=@finally_date AND CC.status IS NULL" & _
            ") sub")


        Me.selectCountIncludedForBuildingAssembly = CreateDbCommand(
            "SELECT COUNT(*) FROM (" & _
            "SELECT DISTINCT C.* " & _
            "FROM Contact C INNER JOIN (CreditorRegistry CR " & _
                "INNER JOIN CreditorClaim CC ON CR.registry_id = CC.registry_id) " & _
            "ON C.contact_id = CR.contact_id " & _
            "WHERE CC.include=TRUE AND CC.exclude_date IS NULL AND CC.next_id IS NULL AND " & _
                "CR.manproc_id=@manproc_id AND (((CR.queue=3 OR CR.queue=10) AND (CR.part=1 OR CR.part=2)) OR CR.queue=100) AND " & _
                "CC.date_in<=@finally_date AND CC.status IS NULL" & _
            ") sub")

        Me.selectIncludedBuildingByDate = CreateDbCommand(
            "SELECT DISTINCT C.*, CR.building_id " & _
            "FROM Contact C INNER JOIN (CreditorRegistry CR " & _
                "INNER JOIN CreditorClaim CC ON CR.registry_id = CC.registry_id) " & _
            "ON C.contact_id = CR.contact_id " & _
            "WHERE CC.include=TRUE AND CC.exclude_date IS NULL AND CC.next_id IS NULL AND " & _
                "CR.manproc_id=@manproc_id AND CR.queue=100 AND " & _
                "CC.date_in<=@finally_date AND CC.status IS NULL")

        Me.selectCountIncludedForBuildingId = CreateDbCommand(
            "SELECT COUNT(*) FROM (" & _
            "SELECT DISTINCT C.* " & _
            "FROM Contact C INNER JOIN (CreditorRegistry CR " & _
                "INNER JOIN CreditorClaim CC ON CR.registry_id = CC.registry_id) " & _
            "ON C.contact_id = CR.contact_id " & _
            "WHERE CC.include=TRUE AND CC.exclude_date IS NULL AND CC.next_id IS NULL AND " & _
                "CR.building_id=@building_id AND CC.date_in<=@finally_date AND CC.status IS NULL" & _
            ") sub")
        Me.selectRegistryByBuildingAndContactIdCommand = Me.CreateDbCommand(
            "SELECT * FROM CreditorRegistry " &
            "WHERE manproc_id=@manproc_id AND building_id=@building_id AND contact_id=@contact_id AND queue=@queue AND part=@part")

        Me.selectRegistryByContactIdCommand = Me.CreateDbCommand(
            "SELECT * FROM CreditorRegistry " & _
            "WHERE manproc_id=@manproc_id AND contact_id=@contact_id AND queue=@queue AND part=@part;")

        Me.selectByGroupIdWithoutCurrentCommand = CreateDbCommand(
            "SELECT DISTINCT CR.*, C.name AS _name " & _
            "FROM Creditor AS C INNER JOIN (CreditorRegistry AS CR " & _
                "INNER JOIN CreditorClaim AS CC ON CR.registry_id = CC.registry_id) " & _
            "ON C.contact_id = CR.contact_id " & _
            "WHERE CR.manproc_id=@manproc_id AND CC.claim_id<>@claim_id AND CC.claim_group_id=@claim_group_id AND CR.queue=@queue AND CR.part=@part")

        Me.selectNotIncludedCreditorsInQueueCommand = CreateDbCommand(
            "SELECT DISTINCT CR.*, C.name AS _name " & _
            "FROM Creditor AS C INNER JOIN (CreditorRegistry AS CR " & _
                "INNER JOIN CreditorClaim AS CC ON CR.registry_id = CC.registry_id) " & _
            "ON C.contact_id = CR.contact_id " & _
            "WHERE CR.manproc_id=@manproc_id AND CR.queue=@queue")

        '
        'insertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand(
            "INSERT INTO CreditorRegistry (registry_id, contact_id, building_id, creditor_no, number_line, date_in, queue, part, " & Me.NoteFieldName & ", " & Me.NameFieldName & ", address, address_post, requisites, account, director, manproc_id, root_id, prev_id, next_id, move_note, is_moved, save_changed_date, creditor_bank_name, creditor_bank_bik, creditor_bank_korrschet, creditor_bank_schet, creditor_bank_branch_name, creditor_bank_licschet, creditor_bank_is_structured, creditor_bank_requisites) " & _
            "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")
        Me.InsertCommand.AddParameterWithoutValue("registry_id", DbType.Guid, 0, "registry_id")
        Me.InsertCommand.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id")
        Me.InsertCommand.AddParameterWithoutValue("building_id", DbType.Guid, 0, "building_id")
        Me.InsertCommand.AddParameterWithoutValue("creditor_no", DbType.Int64, 0, "creditor_no")
        Me.InsertCommand.AddParameterWithoutValue("number_line", DbType.Int64, 0, "number_line")
        Me.InsertCommand.AddParameterWithoutValue("date_in", DbType.DateTime, 0, "date_in")
        Me.InsertCommand.AddParameterWithoutValue("queue", DbType.Int16, 0, "queue")
        Me.InsertCommand.AddParameterWithoutValue("part", DbType.Int16, 0, "part")
        Me.InsertCommand.AddParameterWithoutValue("note", DbType.String, 255, "note")
        Me.InsertCommand.AddParameterWithoutValue("name", DbType.String, 0, "name")
        Me.InsertCommand.AddParameterWithoutValue("address", DbType.String, 0, "address")
        Me.InsertCommand.AddParameterWithoutValue("address_post", DbType.String, 0, "address_post")
        Me.InsertCommand.AddParameterWithoutValue("requisites", DbType.String, 0, "requisites")
        Me.InsertCommand.AddParameterWithoutValue("account", DbType.String, 0, "account")
        Me.InsertCommand.AddParameterWithoutValue("director", DbType.String, 255, "director")
        Me.InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        Me.InsertCommand.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")
        Me.InsertCommand.AddParameterWithoutValue("prev_id", DbType.Guid, 0, "prev_id")
        Me.InsertCommand.AddParameterWithoutValue("next_id", DbType.Guid, 0, "next_id")
        Me.InsertCommand.AddParameterWithoutValue("move_note", DbType.String, 255, "move_note")
        Me.InsertCommand.AddParameterWithoutValue("is_moved", DbType.Boolean, 0, "is_moved")
        Me.InsertCommand.AddParameterWithoutValue("save_changed_date", DbType.Date, 0, "save_changed_date")
        Me.InsertCommand.AddParameterWithoutValue("creditor_bank_name", DbType.String, 0, "creditor_bank_name")
        Me.InsertCommand.AddParameterWithoutValue("creditor_bank_bik", DbType.String, 0, "creditor_bank_bik")
        Me.InsertCommand.AddParameterWithoutValue("creditor_bank_korrschet", DbType.String, 0, "creditor_bank_korrschet")
        Me.InsertCommand.AddParameterWithoutValue("creditor_bank_schet", DbType.String, 0, "creditor_bank_schet")
        Me.InsertCommand.AddParameterWithoutValue("creditor_bank_branch_name", DbType.String, 0, "creditor_bank_branch_name")
        Me.InsertCommand.AddParameterWithoutValue("creditor_bank_licschet", DbType.String, 0, "creditor_bank_licschet")
        Me.InsertCommand.AddParameterWithoutValue("creditor_bank_is_structured", DbType.Boolean, 0, "creditor_bank_is_structured")
        Me.InsertCommand.AddParameterWithoutValue("creditor_bank_requisites", DbType.String, 0, "creditor_bank_requisites")
        '
        'updateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand(
            "UPDATE CreditorRegistry SET contact_id=?, building_id=?, creditor_no=?, number_line=?, date_in=?, queue=?, part=?, " & Me.NoteFieldName & "=?, " & Me.NameFieldName & "=?, address=?, address_post=?, requisites=?, account=?, director=?, manproc_id=?, root_id=?, prev_id=?, next_id=?, move_note=?, is_moved=? , save_changed_date=?, creditor_bank_name=?, creditor_bank_bik=?, creditor_bank_korrschet=?, creditor_bank_schet=?, creditor_bank_branch_name=?, creditor_bank_licschet=?, creditor_bank_is_structured=?, creditor_bank_requisites=? " & _
            "WHERE registry_id=?")
        Me.UpdateCommand.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id")
        Me.UpdateCommand.AddParameterWithoutValue("building_id", DbType.Guid, 0, "building_id")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_no", DbType.Int64, 0, "creditor_no")
        Me.UpdateCommand.AddParameterWithoutValue("number_line", DbType.Int64, 0, "number_line")
        Me.UpdateCommand.AddParameterWithoutValue("date_in", DbType.DateTime, 0, "date_in")
        Me.UpdateCommand.AddParameterWithoutValue("queue", DbType.Int16, 0, "queue")
        Me.UpdateCommand.AddParameterWithoutValue("part", DbType.Int16, 0, "part")
        Me.UpdateCommand.AddParameterWithoutValue("note", DbType.String, 255, "note")
        Me.UpdateCommand.AddParameterWithoutValue("name", DbType.String, 0, "name")
        Me.UpdateCommand.AddParameterWithoutValue("address", DbType.String, 0, "address")
        Me.UpdateCommand.AddParameterWithoutValue("address_post", DbType.String, 0, "address_post")
        Me.UpdateCommand.AddParameterWithoutValue("requisites", DbType.String, 0, "requisites")
        Me.UpdateCommand.AddParameterWithoutValue("account", DbType.String, 0, "account")
        Me.UpdateCommand.AddParameterWithoutValue("director", DbType.String, 255, "director")
        Me.UpdateCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        Me.UpdateCommand.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")
        Me.UpdateCommand.AddParameterWithoutValue("prev_id", DbType.Guid, 0, "prev_id")
        Me.UpdateCommand.AddParameterWithoutValue("next_id", DbType.Guid, 0, "next_id")
        Me.UpdateCommand.AddParameterWithoutValue("move_note", DbType.String, 255, "move_note")
        Me.UpdateCommand.AddParameterWithoutValue("is_moved", DbType.Boolean, 0, "is_moved")
        Me.UpdateCommand.AddParameterWithoutValue("save_changed_date", DbType.Date, 0, "save_changed_date")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_bank_name", DbType.String, 0, "creditor_bank_name")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_bank_bik", DbType.String, 0, "creditor_bank_bik")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_bank_korrschet", DbType.String, 0, "creditor_bank_korrschet")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_bank_schet", DbType.String, 0, "creditor_bank_schet")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_bank_branch_name", DbType.String, 0, "creditor_bank_branch_name")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_bank_licschet", DbType.String, 0, "creditor_bank_licschet")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_bank_is_structured", DbType.Boolean, 0, "creditor_bank_is_structured")
        Me.UpdateCommand.AddParameterWithoutValue("creditor_bank_requisites", DbType.String, 0, "creditor_bank_requisites")
        Me.UpdateCommand.AddParameterWithoutValue("registry_id", DbType.Guid, 0, "registry_id")
        '
        'updateAuthorCommand
        '
        Me.updateAuthorCommand = Me.CreateDbCommand("UPDATE Creditor SET author=@author WHERE contact_id=@contact_id")
        Me.updateAuthorCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
        Me.updateAuthorCommand.AddParameterWithoutValue("@contact_id", DbType.Guid, 0, "contact_id")
        '
        'deleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM CreditorRegistry WHERE registry_id=?")
        Me.DeleteCommand.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")
        '
        'updateIsRootCommand
        '
        Me.updateIsRootCommand = Me.CreateDbCommand(
            "UPDATE CreditorRegistry " &
            "SET root_id=registry_id " &
            "WHERE root_id IS NULL")

        If DB.GetConnectionType(Me.conn) = DB.DBConnectionType.MsAccess Then
            Me.updatePrevCommand = Me.CreateDbCommand(
                "UPDATE CreditorRegistry AS CR1 " &
                "INNER JOIN CreditorRegistry AS CR2 " &
                "ON CR2.next_id = CR1.registry_id " &
                "SET CR1.prev_id = CR2.registry_id " &
                "WHERE CR1.prev_id IS NULL")
        ElseIf DB.GetConnectionType(Me.conn) = DB.DBConnectionType.PostgreSQL Then
            Me.updatePrevCommand = Me.CreateDbCommand(
                "UPDATE CreditorRegistry " &
                "SET prev_id = scr.rid " &
                "FROM (SELECT next_id AS nid,registry_id AS rid FROM CreditorRegistry) scr " &
                "WHERE scr.nid=registry_id AND prev_id IS NULL")
        Else
            Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
        End If

        '
        'updatePrevNextToNullForAllCommand
        '
        Me.updatePrevNextToNullForAllCommand = Me.CreateDbCommand(
            "UPDATE CreditorRegistry " &
            "SET prev_id=NULL, next_id=NULL " &
            "WHERE root_id=?")
        Me.updatePrevNextToNullForAllCommand.AddParameterWithoutValue("@root_id", DbType.Guid, 0, "root_id")

        '
        'updateLinksToNullForAllCommand
        '
        Me.updateLinksToNullForAllCommand = Me.CreateDbCommand(
            "UPDATE CreditorRegistry " &
            "SET prev_id=NULL, next_id=NULL, root_id=NULL " &
            "WHERE manproc_id=?")
        Me.updateLinksToNullForAllCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")

        '
        'updateQueueCommand
        '
        Me.updateQueueCommand = Me.CreateDbCommand(
            "UPDATE CreditorRegistry " &
            "SET queue=@queue " &
            "WHERE root_id=@registry_id")
        '
        'updateQueueAndPartCommand
        '
        Me.updateQueueAndPartCommand = Me.CreateDbCommand(
            "UPDATE CreditorRegistry " &
            "SET queue=@queue, part=@part " &
            "WHERE root_id=@registry_id")
        '
        'deleteArchByRootId
        '
        Me.deleteArchByRootId = Me.CreateDbCommand("DELETE FROM CreditorRegistry WHERE root_id=? AND registry_id<>root_id")
        Me.deleteArchByRootId.AddParameterWithoutValue("@root_id", DbType.Guid, 0, "root_id")
        '
        'deleteWithNoClaimCommand
        '
        Me.deleteWithNoClaimCommand = Me.CreateDbCommand(
            "DELETE FROM CreditorRegistry CR " & _
            "WHERE CR.registry_id = CR.root_id AND NOT EXISTS(SELECT * FROM CreditorClaim CC WHERE CC.registry_id=CR.registry_id)")


        Me.updateDateInAndNumberCommand = Me.CreateDbCommand("UPDATE CreditorRegistry SET number_line=@number_line, date_in=@date_in WHERE registry_id=@registry_id")

        Me.updateIsMovedCommand = Me.CreateDbCommand("UPDATE CreditorRegistry SET is_moved=@is_moved WHERE registry_id=@registry_id")
        Me.updatePrevNextRootBuildingIdToNull = CreateDbCommand("UPDATE CreditorRegistry SET prev_id = NULL, next_id = NULL, root_id = NULL, building_id = NULL WHERE registry_id = @registry_id")
        Me.updatePrevNextRootBuildingIdToNull.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")
    End Sub
    ''' <summary>
    ''' Excludes queue 11 to 15 and queue 100.
    ''' </summary>
    Public Function GetSelectAllByManProcIdRTKCommand(ByVal manprocId As Guid) As IDbCommand
        Dim sbCommandText As New StringBuilder
        sbCommandText.Append("SELECT CR.*, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.name AS _name ")
        sbCommandText.Append("FROM CreditorRegistry CR ")
        sbCommandText.Append("INNER JOIN Creditor C ON CR.contact_id=C.contact_id ")
        sbCommandText.Append("WHERE CR.manproc_id = @manproc_id ")
        sbCommandText.Append("AND CR.queue NOT IN (11,12,13,14,15,100)")
        Dim selectAllByManProcIdRTKCommand = Me.CreateDbCommand(sbCommandText.ToString)
        selectAllByManProcIdRTKCommand.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
        Return selectAllByManProcIdRTKCommand
    End Function

    ''' <summary>
    ''' Keeps only queue 11 to 15, so queue 100 rows appear in neither this command nor the previous
    ''' one.
    ''' </summary>
    Public Function GetSelectAllByManProcIdRTTCommand(ByVal manprocId As Guid) As IDbCommand
        Dim sbCommandText As New StringBuilder
        sbCommandText.Append("SELECT CR.*, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, C.name AS _name ")
        sbCommandText.Append("FROM CreditorRegistry CR ")
        sbCommandText.Append("INNER JOIN Creditor C ON CR.contact_id=C.contact_id ")
        sbCommandText.Append("WHERE CR.manproc_id = @manproc_id ")
        sbCommandText.Append("AND CR.queue IN (11,12,13,14,15)")
        Dim selectAllByManProcIdRTTCommand = Me.CreateDbCommand(sbCommandText.ToString)
        selectAllByManProcIdRTTCommand.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
        Return selectAllByManProcIdRTTCommand
    End Function

    ''' <summary>
    ''' Returns only ids, one per registry row of the procedure, chain members included.
    ''' </summary>
    Public Function GetAllIdByManprocIdCommand(ByVal manprocId As Guid) As IDbCommand
        Dim sbCommandText As New StringBuilder
        sbCommandText.Append("SELECT registry_id FROM CreditorRegistry ")
        sbCommandText.Append("WHERE manproc_id = @manproc_id")
        Dim allIdByManprocIdCommand = Me.CreateDbCommand(sbCommandText.ToString)
        allIdByManprocIdCommand.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
        Return allIdByManprocIdCommand
    End Function
End Class
End Namespace
