' Builds and holds the SQL commands for the CreditorClaim table, usually joined to
' CreditorRegistry and Creditor, so callers can bind values and run them through the base
' data-access class. The constructor runs InitializeComponent once, which creates each command on
' the given connection and picks Access or PostgreSQL text where the dialects differ. The shared
' queue filters below are spliced into many query strings. Claims form version chains through
' root_id, prev_id and next_id. Most queries keep only the row whose root_id equals its claim_id
' and whose is_archive is False. Rows with claim_ref_id set are reported as part 3 whatever the
' registry part is.
Imports AMA.DB

Namespace DAO

    ''' <summary>
    ''' SelectCommand, SelectAllCommand, InsertCommand, UpdateCommand, DeleteCommand, oleDBDA, conn
    ''' and CreateDbCommand are used here but not declared, so they come from BaseDAO.
    ''' </summary>
    Public Class CreditorClaimDAO
        Inherits BaseDAO

        ''' <summary>
        ''' Most select commands get no parameters here. Callers must add values in the order their
        ''' placeholders appear in the SQL text, for example manproc_id, queue and then part for
        ''' selectByQueueCommand.
        ''' </summary>
        Public WithEvents selectAllByManProcIdCommand As IDbCommand
        Public WithEvents selectAllByManProcIdForDbUpdateCommand As IDbCommand
        Public WithEvents selectAllForSearchCommand As IDbCommand
        Public WithEvents selectByQueueCommand As IDbCommand
        Public WithEvents selectByQueueCommandNoPart As IDbCommand
        Public WithEvents selectByQueueCurClaimCommandNoPart As IDbCommand
        Public WithEvents selectByQueueCommandPart3Or10 As IDbCommand
        ''' <summary>
        ''' Picks included root claims that have a claim_ref_id, while
        ''' selectByQueueCommand3Or10PartAny picks those without one for a given part.
        ''' </summary>
        Public WithEvents selectByQueueCommand3Or10Part3 As IDbCommand
        Public WithEvents selectByQueueCommand3Or10PartAny As IDbCommand
        Public WithEvents selectByQueueCommandPart3Shtraf As IDbCommand
        Public WithEvents selectByQueueCommandPart3Total As IDbCommand
        Public WithEvents selectByQueueAllCommand As IDbCommand
        Public WithEvents selectCurrentCommand As IDbCommand
        Public WithEvents selectBuildingsCommand As IDbCommand
        Public WithEvents selectByBuildingCommand As IDbCommand
        Public WithEvents selectByBuildingIncludedCommand As IDbCommand
        Public WithEvents selectByQueuePart3Command As IDbCommand
        Public WithEvents selectByQueue2Command As IDbCommand
        Public WithEvents selectByRegistryIDCommand As IDbCommand
        Public WithEvents selectPercentByRegistryIDCommand As IDbCommand
        Public WithEvents selectAllForAssemblyByManprocIdCommand As IDbCommand
        Public WithEvents selectByRegistryIDForDbUpdateCommand As IDbCommand
        Public WithEvents selectByClaimRefIDCommand As IDbCommand
        Public WithEvents selectByRootIdCommand As IDbCommand
        Public WithEvents selectByTransactionIdCommand As IDbCommand
        Public WithEvents selectNextNumberCommand As IDbCommand
        Public WithEvents selectNextNumberLineCommand As IDbCommand
        Public WithEvents selectNextNumberLineForPercentClaimsCommand As IDbCommand
        Public WithEvents selectNextNumberLine2Command As IDbCommand
        Public WithEvents selectByDateCommand As IDbCommand
        Public WithEvents selectByDateIncludeCommand As IDbCommand
        Public WithEvents selectByDateExcludeCommand As IDbCommand
        Public WithEvents selectByCreditorCommand As IDbCommand
        Public WithEvents selectAllClaimsByCreditorCommand As IDbCommand
        Public WithEvents selectByCreditorByQueueAndPartCommand As IDbCommand
        Public WithEvents selectByCreditorIncludeCommand As IDbCommand
        Public WithEvents selectByCreditorExcludeCommand As IDbCommand
        Public WithEvents selectWithNoParentCommand As IDbCommand
        Public WithEvents selectTotalClaimSumByCreditorCommand As IDbCommand
        Public WithEvents selectTotalClaimSumByCreditorIncludeCommand As IDbCommand
        Public WithEvents selectTotalClaimSumByCreditorExcludeCommand As IDbCommand
        Public WithEvents selectNotIncludedByCreditorCommand As IDbCommand
        Public WithEvents selectTotalClaimSumByNotIncludedCreditorCommand As IDbCommand
        Public WithEvents selectTotalCountClaimInRegistryCommand As IDbCommand
        Public WithEvents selectByManProcAndQueueNumber As IDbCommand
        Public WithEvents selectTotalClaimSumInQueueCommand As IDbCommand
        Public WithEvents selectTotalClaimSumBuildingCommand As IDbCommand
        ''' <summary>
        ''' The group sums group by claim_sum, so grouped rows with equal amounts are counted once.
        ''' For example, grouped rows of 100, 100 and 250 sum to 350.
        ''' </summary>
        Public WithEvents selectTotalGroupClaimSumInQueueCommand As IDbCommand
        Public WithEvents selectTotalGroupClaimSumBuildingCommand As IDbCommand
        Public WithEvents selectClaimCountWithoutArchiveCommand As IDbCommand
        ''' <summary>
        ''' Counts distinct claim_group_id values. The Access text needs FIRST inside its subquery,
        ''' while the PostgreSQL text selects the grouped column directly.
        ''' </summary>
        Public WithEvents selectGroupClaimCountWithoutArchiveCommand As IDbCommand
        Public WithEvents selectNotIncludedClaimsInQueueCommand As IDbCommand
        Public WithEvents selectTotalClaimGroupIDSumCommand As IDbCommand
        Public WithEvents selectTotalClaimGroupIDSumOutRegistryCommand As IDbCommand
        Public WithEvents selectClaimSumOutRegistryCommand As IDbCommand
        Public WithEvents selectClaimSumPriorLiquidationQuotaCommand As IDbCommand
        Public WithEvents selectTotalClaimGroupIDSumPriorLiquidationQuotaCommand As IDbCommand
        Public WithEvents selectManProcIdByClaimIdCommand As IDbCommand
        Public WithEvents selectByClaimGroupIdCommand As IDbCommand
        Public WithEvents selectByManProcIdAndTeamIdCommand As IDbCommand
        Public WithEvents selectByClaimGroupIdAndRegistryId As IDbCommand
        Public WithEvents selectByPrevGroupIdCommand As IDbCommand
        Public WithEvents selectByClaimAndPrevGroupIdCommand As IDbCommand
        Public WithEvents selectCountByClaimGroupIdWithoutCurrent As IDbCommand
        Public WithEvents selectByGroupIdWithoutCurrentCommand As IDbCommand
        Public WithEvents selectByCourtDocumentRegistryIdContactIdManProcIdAndClaimSum As IDbCommand
        Public WithEvents selectGroupClaimsWithNoParentCommand As IDbCommand
        Public WithEvents selectCreditorNameByClaimIdCommand As IDbCommand
        Public WithEvents selectByManProcTeamIdCommand As IDbCommand
        Public WithEvents selectAllRegistryByManprocId As IDbCommand
        ''' <summary>
        ''' Removes rows whose claim_ref_id matches neither an existing claim_id nor any
        ''' claim_group_id. It uses the same condition as selectWithNoParentCommand, so the two show
        ''' and delete the same rows.
        ''' </summary>
        Public WithEvents deleteWithNoParentCommand As IDbCommand
        ''' <summary>
        ''' Deletes the older versions in a chain and keeps the root row, because the condition
        ''' claim_id&lt;&gt;root_id excludes it.
        ''' </summary>
        Public WithEvents deleteArchByRootId As IDbCommand
        Public WithEvents deleteByRegistryId As IDbCommand
        Public WithEvents deleteByTransactionId As IDbCommand
        Public WithEvents delete33Command As IDbCommand
        ''' <summary>
        ''' Makes every row that has no root into its own root, which the root-only filters used
        ''' elsewhere depend on.
        ''' </summary>
        Public WithEvents updateIsRootCommand As IDbCommand
        ''' <summary>
        ''' Fills a missing prev_id from the row whose next_id points here. This restores back links
        ''' after the null-out commands below have cleared them.
        ''' </summary>
        Public WithEvents updatePrevNextToNullForAllCommand As IDbCommand
        Public WithEvents updatePrevCommand As IDbCommand
        Public WithEvents updateLinksToNullForAllCommand As IDbCommand
        Public WithEvents updatePrevIdToNullCommand As IDbCommand
        Public WithEvents updateNextIdToNullCommand As IDbCommand
        Public WithEvents updatePrevIdNextIdRootIdToNullByClaimId As IDbCommand
        ''' <summary>
        ''' Moves the whole version chain rooted at a claim, together with rows that reference it
        ''' through claim_ref_id, to a new registry.
        ''' </summary>
        Public WithEvents updateRegistryIdCommand As IDbCommand
        Public WithEvents updateClaimNumbersCommand As IDbCommand
        Public WithEvents updateCurrentClaimByTransaction As IDbCommand
        Public WithEvents updateCurrentClaimCommitmentByTransaction As IDbCommand
        Public WithEvents updateCurrentClaimManProcTeamIdByTransaction As IDbCommand
        Public WithEvents updateIsMortgagedPropertyByManProcId As IDbCommand
        Public WithEvents cleanClaimGroupId As IDbCommand
        Public WithEvents setNewRegistryIdForPercentCommand As IDbCommand
        Public WithEvents setNewGroupIdForPercentCommand As IDbCommand
        Public WithEvents setNextIdCommand As IDbCommand
        Public WithEvents setPrevIdCommand As IDbCommand
        Public WithEvents setStatusByClaimIdCommand As IDbCommand
        Public WithEvents countItemLinkedWitnCurClaim As IDbCommand
        Public WithEvents checkLinkBetweenCurClaimAndAccountTransaction As IDbCommand
        ''' <summary>
        ''' Sets review_sent to the fixed value 2 and stamps the date passed in.
        ''' </summary>
        Public WithEvents updateReviewSentByClaimId As IDbCommand
        Public WithEvents clearManagerProcedureTeamIdByTeamId As IDbCommand

        ''' <summary>
        ''' These fragments assume the CreditorClaim alias CC. The Updates variant drops the archive
        ''' test.
        ''' </summary>
        Public Const IsClaimRoot = "CC.root_id=CC.claim_id AND CC.is_archive=False"
        Public Const IsClaimRootUpdates = "CC.root_id=CC.claim_id"
        ''' <summary>
        ''' Matches queues 11 through 15 inclusive.
        ''' </summary>
        Public Shared IsCurrent As String = String.Format("( CR.queue>={0} AND CR.queue<={1} )", 11, 15)
        Public Shared IsBuildings As String = "CR.queue=" & 100
        Public Shared IsOutOfRegistry As String = String.Format("(CR.queue>={0} AND CR.queue<={1})", 41, 44)
        Public Shared IsPriorLiquidationQuota As String = String.Format("CR.queue = {0}", 50)
        ''' <summary>
        ''' Matches a queue below 11, queues 41 to 44, or queue 50. Queues 3 and 42 qualify, while
        ''' 12 and 100 do not. Shared fields initialise in declaration order, so this line must stay
        ''' below the two fragments it concatenates.
        ''' </summary>
        Public Shared IsBasic As String = "(CR.queue<" & 11 & " OR " & CreditorClaimDAO.IsOutOfRegistry & " OR " & CreditorClaimDAO.IsPriorLiquidationQuota & ")"

        ''' <summary>
        ''' The Access expression uses &amp; concatenation and FORMAT. The PostgreSQL form on the
        ''' next line uses concat and to_char instead.
        ''' </summary>
        Private buildingNameWithSumQueryMA As String = """№"" & B.number & "". "" & B.name & "" - "" & FORMAT(B.building_sum, ""#,###,###,###,##0.00"") & "" р."""
        Private buildingNameWithSumQueryPG As String = "concat('№', B.number, '. ', B.name, ' - ', btrim(to_char(B.building_sum,'9G999G999G999G990D00'), ' р.'),' ')"

        ''' <summary>
        ''' Chooses the dialect from DB.g_Connection, not from the constructor's connection, because
        ''' instance initialisers run before the constructor body. The string ends in a space so
        ''' callers can append a WHERE clause. The inner join to Building drops claims whose
        ''' registry has no building.
        ''' </summary>
        Private BaseBuildingsSelect As String = "SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, '№' & B.number & '. ' & B.name as _building_name, " & IIf(DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.MsAccess, buildingNameWithSumQueryMA, buildingNameWithSumQueryPG) & " as _building_name_with_sum, " &
            "CR.building_id as building_id, " &
            "(CC.exclude_date IS NOT NULL) As _exclude, " &
            "(CC.claim_group_id IS NOT NULL) As _have_group_id " &
            "FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) " &
            "INNER JOIN Creditor C ON CR.contact_id=C.contact_id) " &
            "INNER JOIN Building B ON CR.building_id=B.building_id "

        ''' <summary>
        ''' InitializeComponent must run after the base constructor because it uses conn and
        ''' oleDBDA. For a connection type other than Access or PostgreSQL it throws
        ''' NotSupportedException.
        ''' </summary>
        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()

            oleDBDA.TableMappings.Add("Table", "CreditorClaim")

            Me.SelectAllCommand = CreateDbCommand("SELECT CC.* FROM CreditorClaim CC")
            Me.selectAllByManProcIdCommand = CreateDbCommand("SELECT DISTINCT CC.*, C.name AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.manproc_id AS manproc_id, (CC.claim_group_id IS NOT NULL) As _have_group_id, CR.building_id AS building_id, CCH.hist_id IS NOT NULL as _is_hist FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) LEFT JOIN CreditorClaimHistory CCH ON CC.claim_id = CCH.claim_id WHERE CR.manproc_id=?")
            Me.selectAllByManProcIdForDbUpdateCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.manproc_id AS manproc_id FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=?")
            Me.selectAllForSearchCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, CR.building_id as building_id FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id")
            Me.SelectCommand = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.manproc_id AS manproc_id, (CC.claim_group_id IS NOT NULL) As _have_group_id FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CC.claim_id=?")
            Me.selectByQueueCommand = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name,C.inn as _inn, C.ogrn as _ogrn, CR.creditor_bank_requisites as _bank_details, CR.creditor_bank_is_structured as _bank_is_structured, CR.creditor_bank_name as _bank_name, CR.creditor_bank_bik as _bank_bik,CR.creditor_bank_schet as _bank_schet, CR.creditor_bank_korrschet as _bank_korrschet, CR.creditor_bank_branch_name as _bank_branch, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, (CC.exclude_date IS NOT NULL) As _exclude, (CCRoot.exclude_date IS NOT NULL) As __exclude, (CC.claim_group_id IS NOT NULL) As _have_group_id, CCRoot.exclude_date As _exclude_date, CCRoot.exclude_reason As _exclude_reason FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) INNER JOIN CreditorClaim CCRoot ON CC.root_id = CCRoot.claim_id WHERE CR.manproc_id=? AND CR.queue=? AND CR.part=? AND CC.claim_ref_id IS NULL")
            Me.selectByQueuePart3Command = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, C.inn as _inn, C.ogrn as _ogrn, CR.creditor_bank_requisites as _bank_details, CR.creditor_bank_is_structured as _bank_is_structured, CR.creditor_bank_name as _bank_name, CR.creditor_bank_bik as _bank_bik,CR.creditor_bank_schet as _bank_schet, CR.creditor_bank_korrschet as _bank_korrschet, CR.creditor_bank_branch_name as _bank_branch, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, IIf(CC.exclude_date is null, False, True) As _exclude, IIf(CCRoot.exclude_date is null, False, True) As __exclude, IIf(CC.claim_group_id is null, False, True) As _have_group_id, CCRoot.exclude_date As _exclude_date, CCRoot.exclude_reason As _exclude_reason FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) INNER JOIN CreditorClaim CCRoot ON CC.root_id = CCRoot.claim_id WHERE CR.manproc_id=@manproc_id AND CR.queue=@queue AND NOT CC.claim_ref_id IS NULL")
            Me.selectByQueue2Command = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, C.inn as _inn, C.ogrn as _ogrn, CR.creditor_bank_requisites as _bank_details, CR.creditor_bank_is_structured as _bank_is_structured, CR.creditor_bank_name as _bank_name, CR.creditor_bank_bik as _bank_bik,CR.creditor_bank_schet as _bank_schet, CR.creditor_bank_korrschet as _bank_korrschet, CR.creditor_bank_branch_name as _bank_branch, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, (CC.exclude_date IS NOT NULL) As _exclude, (CCRoot.exclude_date IS NOT NULL) As __exclude, (CC.claim_group_id IS NOT NULL) As _have_group_id, CCRoot.exclude_date As _exclude_date, CCRoot.exclude_reason As _exclude_reason FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) INNER JOIN CreditorClaim CCRoot ON CC.root_id = CCRoot.claim_id WHERE CR.manproc_id=? AND CR.queue=2")
            Me.selectByQueueCommandNoPart = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.creditor_no AS _creditor_no, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND CC.root_id=CC.claim_id AND CC.is_archive=False ORDER BY CC.date_in, CC.claim_no")
            Me.selectByQueueCurClaimCommandNoPart = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.creditor_no AS _creditor_no, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.claim_date<=? AND CC.include=true AND CC.root_id=CC.claim_id AND CC.is_archive=False ORDER BY CC.claim_date, CC.claim_no")

            Me.selectByQueueCommand3Or10Part3 = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.creditor_no AS _creditor_no, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (NOT CC.claim_ref_id IS NULL) AND CC.root_id=CC.claim_id AND CC.is_archive=False ORDER BY CC.date_in, CC.claim_no")
            Me.selectByQueueCommand3Or10PartAny = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL, C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.creditor_no AS _creditor_no, C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.include=true AND CR.part=? AND CC.date_in<=? AND CC.claim_ref_id IS NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False ORDER BY CC.date_in, CC.claim_no")
            Me.selectByQueueCommandPart3Or10 = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.creditor_no AS _creditor_no FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CR.part<4 AND CC.date_in<=? AND CC.include=true AND CC.root_id=CC.claim_id AND CC.is_archive=False ORDER BY CC.date_in, CC.claim_no")
            Me.selectByQueueCommandPart3Shtraf = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.creditor_no AS _creditor_no FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND  CC.date_in<=? AND CR.part=4 AND CC.include=true AND CC.root_id=CC.claim_id AND CC.is_archive=False ORDER BY CC.date_in, CC.claim_no")
            Me.selectByQueueCommandPart3Total = CreateDbCommand("SELECT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.creditor_no AS _creditor_no FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND CC.root_id=CC.claim_id AND CC.is_archive=False ORDER BY CC.date_in, CC.claim_no")
            Me.selectByQueueAllCommand = CreateDbCommand("SELECT CC.*, C.name AS _name,  C.inn as _inn, C.ogrn as _ogrn, CR.creditor_bank_requisites as _bank_details, CR.contact_id AS _contact_id, CR.queue AS _queue, CR.creditor_bank_is_structured as _bank_is_structured, CR.creditor_bank_name as _bank_name, CR.creditor_bank_bik as _bank_bik,CR.creditor_bank_schet as _bank_schet, CR.creditor_bank_korrschet as _bank_korrschet, CR.creditor_bank_branch_name as _bank_branch FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? ORDER BY CC.date_in, C.name")
            Me.selectCurrentCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, C.inn AS _inn FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND " + IsCurrent + " ORDER BY CC.claim_date, C.name")
            Me.selectBuildingsCommand = CreateDbCommand(BaseBuildingsSelect + "WHERE CR.manproc_id=? AND " + IsBuildings)
            Me.selectByBuildingCommand = CreateDbCommand(BaseBuildingsSelect + "WHERE CR.building_id=? AND " + IsBuildings + " ORDER BY CC.date_in, C.name")
            Me.selectByBuildingIncludedCommand = CreateDbCommand(BaseBuildingsSelect + "WHERE CR.building_id=? AND CC.date_in<=? AND CC.include=true AND " + IsBuildings + " ORDER BY CC.date_in, C.name")
            Me.selectByRegistryIDCommand = CreateDbCommand("SELECT DISTINCT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, IIf(CC.commitment_id IS NULL, false, CMT.non_voting) AS _non_voting FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) INNER JOIN Commitment CMT ON (CMT.commitment_id=CC.commitment_id OR CC.commitment_id IS NULL) WHERE CR.registry_id=?")
            Me.selectPercentByRegistryIDCommand = CreateDbCommand("SELECT DISTINCT CC.*, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, 3 As _part, IIf(CC.commitment_id IS NULL, false, CMT.non_voting) AS _non_voting FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) INNER JOIN Commitment CMT ON (CMT.commitment_id=CC.commitment_id OR CC.commitment_id IS NULL) WHERE CC.claim_ref_id IS NOT NULL AND (CR.registry_id=@registry_id OR CC.claim_ref_id IN (SELECT CC1.claim_group_id FROM CreditorClaim CC1 WHERE CC1.registry_id=@registry_id AND CC1.claim_group_id IS NOT NULL))")
            Me.selectAllForAssemblyByManprocIdCommand = CreateDbCommand("SELECT DISTINCT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, IIf(CC.commitment_id IS NULL,false, CMT.non_voting) AS _non_voting FROM (((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) INNER JOIN Commitment CMT ON CMT.commitment_id=CC.commitment_id OR CC.commitment_id IS NULL) WHERE (((CR.queue=3 OR CR.queue=10) AND (CR.part=1 OR CR.part=2)) OR CR.queue=100) AND CR.manproc_id=@manproc_id")
            Me.selectByRegistryIDForDbUpdateCommand = CreateDbCommand("SELECT DISTINCT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) WHERE CR.registry_id=?")
            Me.selectByClaimRefIDCommand = CreateDbCommand("SELECT CC.* FROM CreditorClaim CC WHERE CC.claim_ref_id=?")
            Me.selectByRootIdCommand = CreateDbCommand("SELECT CC.*, CR.queue AS _queue FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CC.root_id=?")
            Me.selectByTransactionIdCommand = CreateDbCommand("SELECT * FROM CreditorClaim WHERE transaction_id = @transaction_id")
            Me.selectByDateCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectByDateIncludeCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CR.part=? AND CC.claim_ref_id IS NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectByDateExcludeCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CR.part<>? AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectByCreditorCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectAllClaimsByCreditorCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.building_id As building_id FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.contact_id=? AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectByCreditorByQueueAndPartCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CR.part=? AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectNotIncludedByCreditorCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CC.include=false AND CC.root_id=CC.claim_id AND CC.is_archive=False AND " + IsBasic)
            Me.selectByCreditorIncludeCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CR.part=? AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectByManProcAndQueueNumber = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, (CC.exclude_date IS NOT NULL) As _exclude, (CCRoot.exclude_date IS NOT NULL) As __exclude, CCRoot.exclude_date As _exclude_date, CCRoot.exclude_reason As _exclude_reason FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id) INNER JOIN CreditorClaim CCRoot ON CC.root_id = CCRoot.claim_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.claim_ref_id IS NULL ORDER BY CCRoot.date_in")
            Me.selectByCreditorExcludeCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CR.part<>? AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectNextNumberCommand = CreateDbCommand("SELECT MAX(CC.claim_no) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectNextNumberLineCommand = CreateDbCommand("SELECT MAX(CC.number_line) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND CR.part=? AND (CC.claim_ref_id is NULL)")
            Me.selectNextNumberLineForPercentClaimsCommand = CreateDbCommand("SELECT MAX(CC.number_line) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND NOT CC.claim_ref_id IS NULL")
            Me.selectNextNumberLine2Command = CreateDbCommand("SELECT MAX(CC.number_line) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=2")
            Me.selectWithNoParentCommand = CreateDbCommand("SELECT CC.* FROM CreditorClaim CC WHERE NOT CC.claim_ref_id IS NULL AND NOT EXISTS(SELECT * FROM CreditorClaim CC2 WHERE CC2.claim_id=CC.claim_ref_id OR (CC2.claim_group_id IS NOT NULL AND CC2.claim_group_id=CC.claim_ref_id))")
            Me.selectTotalCountClaimInRegistryCommand = CreateDbCommand("SELECT COUNT(*) FROM (SELECT DISTINCT CR.contact_id FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue<>? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.root_id=CC.claim_id AND CC.is_archive=False AND " + IsBasic + ") as TempTable")
            Me.selectTotalClaimSumByCreditorCommand = CreateDbCommand("SELECT SUM(CC.claim_sum) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=?  AND CR.contact_id=?  AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectTotalClaimSumByNotIncludedCreditorCommand = CreateDbCommand("SELECT SUM(CC.claim_sum) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CC.include=false AND CC.root_id=CC.claim_id AND CC.is_archive=False AND " + IsBasic)
            Me.selectTotalClaimSumByCreditorIncludeCommand = CreateDbCommand("SELECT SUM(CC.claim_sum) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.contact_id=?  AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CR.part=? AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectTotalClaimSumByCreditorExcludeCommand = CreateDbCommand("SELECT SUM(CC.claim_sum) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CR.part<>? AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectTotalClaimSumInQueueCommand = CreateDbCommand("SELECT SUM(CC.claim_sum) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND claim_group_id IS NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectTotalClaimSumBuildingCommand = CreateDbCommand("SELECT SUM(CC.building_sum) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=100 AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND claim_group_id IS NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectTotalGroupClaimSumInQueueCommand = CreateDbCommand("SELECT SUM(sub.ClaimSum) FROM (SELECT CC.claim_sum AS ClaimSum FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.claim_group_id IS NOT NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False GROUP BY CC.claim_sum) sub")
            Me.selectTotalGroupClaimSumBuildingCommand = CreateDbCommand("SELECT SUM(sub.BuildingSum) FROM (SELECT CC.building_sum AS BuildingSum FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=100 AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.claim_group_id IS NOT NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False GROUP BY CC.building_sum) sub")
            Me.selectClaimCountWithoutArchiveCommand = CreateDbCommand("SELECT Count(CC.claim_id) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=@queue AND status IS NULL AND claim_group_id IS NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                Me.selectGroupClaimCountWithoutArchiveCommand = CreateDbCommand("SELECT COUNT(FirstGroupId) FROM (SELECT FIRST(CC.claim_group_id) AS FirstGroupId FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=@queue AND status IS NULL AND CC.claim_group_id IS NOT NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False GROUP BY CC.claim_group_id)")
            ElseIf DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
                Me.selectGroupClaimCountWithoutArchiveCommand = CreateDbCommand("SELECT COUNT(sub.FirstGroupId) FROM (SELECT CC.claim_group_id AS FirstGroupId FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=@queue AND status IS NULL AND CC.claim_group_id IS NOT NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False GROUP BY CC.claim_group_id) sub")
            End If
            Me.selectNotIncludedClaimsInQueueCommand = CreateDbCommand("SELECT CC.*, CR.contact_id AS _contact_id FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND CC.include=false AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectTotalClaimGroupIDSumCommand = CreateDbCommand("SELECT SUM(sub.ClaimSum) FROM (SELECT CC.claim_sum AS ClaimSum FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.claim_group_id IS NOT NULL AND (queue=1 OR queue=2 OR queue=3 OR queue=10) AND CC.root_id=CC.claim_id AND CC.is_archive=False GROUP BY CC.claim_sum) sub")
            Me.selectClaimSumOutRegistryCommand = CreateDbCommand("SELECT SUM(CC.claim_sum) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.claim_group_id IS NULL AND " + IsOutOfRegistry + " AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectTotalClaimGroupIDSumOutRegistryCommand = CreateDbCommand("SELECT SUM(sub.ClaimSum) FROM (SELECT CC.claim_sum AS ClaimSum FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.claim_group_id IS NOT NULL AND " + IsOutOfRegistry + " AND CC.root_id=CC.claim_id AND CC.is_archive=False GROUP BY CC.claim_sum) sub")
            Me.selectClaimSumPriorLiquidationQuotaCommand = CreateDbCommand("SELECT SUM(CC.claim_sum) FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.claim_group_id IS NULL AND " + IsPriorLiquidationQuota + " AND CC.root_id=CC.claim_id AND CC.is_archive=False")
            Me.selectTotalClaimGroupIDSumPriorLiquidationQuotaCommand = CreateDbCommand("SELECT SUM(sub.ClaimSum) FROM (SELECT CC.claim_sum AS ClaimSum FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CC.date_in<=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.claim_group_id IS NOT NULL AND " + IsPriorLiquidationQuota + " AND CC.root_id=CC.claim_id AND CC.is_archive=False GROUP BY CC.claim_sum) sub")

            Me.selectManProcIdByClaimIdCommand = CreateDbCommand("SELECT CR.manproc_id FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CC.claim_id=@claim_id")
            Me.selectCreditorNameByClaimIdCommand = CreateDbCommand("SELECT C.Name FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN CreditorClaim CCRoot ON CC.root_id = CCRoot.claim_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CC.claim_id = @claim_id")
            Me.selectByManProcTeamIdCommand = CreateDbCommand("SELECT CC.* FROM CreditorClaim CC WHERE CC.man_proc_team_id=@man_proc_team_id")
            Me.selectByManProcIdAndTeamIdCommand = CreateDbCommand("SELECT CC.* FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) WHERE CC.man_proc_team_id=@man_proc_team_id AND CR.manproc_id = @manproc_id")

            Me.selectByClaimGroupIdCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CC.claim_group_id=@claim_group_id")
            Me.selectByPrevGroupIdCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.manproc_id AS manproc_id FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=@manproc_id AND CC.prev_group_id=@prev_group_id")
            Me.selectByClaimGroupIdAndRegistryId = CreateDbCommand("SELECT CC.* FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) WHERE CR.manproc_id=@manproc_id AND CC.claim_group_id=@claim_group_id AND CR.registry_id=@registry_id")
            Me.selectByClaimAndPrevGroupIdCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.manproc_id AS manproc_id FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=@manproc_id AND (CC.claim_group_id=@claim_group_id OR CC.prev_group_id=@claim_group_id)")
            Me.selectCountByClaimGroupIdWithoutCurrent = CreateDbCommand("SELECT COUNT(*) FROM (SELECT CC.*, C.name AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.manproc_id AS manproc_id FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CR.manproc_id=@manproc_id AND CC.claim_group_id=@claim_group_id AND CC.claim_id<>@claim_id) sub")
            Me.selectByGroupIdWithoutCurrentCommand = CreateDbCommand("SELECT CC.*, C.name AS _name, CR.creditor_no AS _creditor_no, CR.contact_id AS _contact_id, CR.queue AS _queue, IIf(CC.claim_ref_id IS NULL, CR.part, 3) As _part, CR.manproc_id AS manproc_id FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id) INNER JOIN Creditor C ON CR.contact_id=C.contact_id WHERE CC.claim_group_id=@claim_group_id AND CC.claim_id<>@claim_id")
            Me.selectGroupClaimsWithNoParentCommand = CreateDbCommand("SELECT CC.* FROM CreditorClaim CC WHERE CC.is_archive=true AND NOT EXISTS(SELECT * FROM CreditorClaim CC2 WHERE CC2.prev_group_id=CC.claim_group_id)")

            Me.selectAllRegistryByManprocId = CreateDbCommand("SELECT CC.*, CR.queue AS _queue, CR.part AS _part, IIf(C.shortname IS NULL OR C.shortname='', C.name, C.shortname) AS _name, C.inn as _inn, C.ogrn as _ogrn, CR.creditor_bank_requisites as _bank_details, CR.creditor_bank_is_structured as _bank_is_structured, CR.creditor_bank_name as _bank_name, CR.creditor_bank_bik as _bank_bik,CR.creditor_bank_schet as _bank_schet, CR.creditor_bank_korrschet as _bank_korrschet, CR.creditor_bank_branch_name as _bank_branch,        CR.creditor_no AS _creditor_no, C.contact_id AS _contact_id        FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CR.registry_id = CC.registry_id) INNER JOIN Creditor C ON C.contact_id = CR.contact_id WHERE manproc_id = @manproc_id AND CR.queue IN (1,2,3,10,41,42,43,44,50) AND CR.part IN (1,2,3,4)")

            Me.deleteWithNoParentCommand = CreateDbCommand("DELETE FROM CreditorClaim CC WHERE NOT CC.claim_ref_id IS NULL AND NOT EXISTS(SELECT * FROM CreditorClaim CC2 WHERE CC2.claim_id=CC.claim_ref_id OR (CC2.claim_group_id IS NOT NULL AND CC2.claim_group_id=CC.claim_ref_id))")
            Me.delete33Command = CreateDbCommand("DELETE FROM CreditorClaim CC WHERE NOT CC.claim_ref_id IS NULL AND registry_id=?")
            delete33Command.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")
            Me.DeleteCommand = CreateDbCommand("DELETE FROM CreditorClaim WHERE claim_id=?")
            DeleteCommand.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")
            Me.deleteArchByRootId = CreateDbCommand("DELETE FROM CreditorClaim WHERE root_id=? AND claim_id<>root_id")
            Me.deleteArchByRootId.AddParameterWithoutValue("@root_id", DbType.Guid, 0, "root_id")
            Me.deleteByRegistryId = CreateDbCommand("DELETE FROM CreditorClaim WHERE registry_id=?")
            Me.deleteByRegistryId.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")
            Me.deleteByTransactionId = CreateDbCommand("DELETE FROM CreditorClaim WHERE transaction_id=?")
            Me.deleteByTransactionId.AddParameterWithoutValue("@transaction_id", DbType.Guid, 0, "transaction_id")

            Me.InsertCommand = CreateDbCommand("INSERT INTO CreditorClaim (claim_id, date_in, include, claim_date, claim_no, claim_ref_id, building_info, building_sum, building_rest, claim_sum, number_line, perc_rate, perc_period, commitment, claim, " + NoteFieldName() + ", reason, exclude_date, exclude_reason, registry_id, canvote, root_id, prev_id, next_id, author, status, datetime_added, commitment_id, claim_group_id, is_archive, prev_group_id, comment, receipt_date, casebook_doc_id, transaction_id, man_proc_team_id, claim_is_note_vote, save_changed_date, is_mortgaged_property, building_premise_info, review_sent, date_review_sent, is_denied, stated_claim_amount, dont_take_in_mass_repayment) VALUES (@claim_id, @date_in, @include, @claim_date, @claim_no, @claim_ref_id, @building_info, @building_sum, @building_rest, @claim_sum, @number_line, @perc_rate, @perc_period, @commitment, @claim, @note, @reason, @exclude_date, @exclude_reason, @registry_id, @canvote, @root_id, @prev_id, @next_id, @author, @status, @datetime_added, @commitment_id, @claim_group_id, @is_archive, @prev_group_id, @comment, @receipt_date, @casebook_doc_id, @transaction_id, @man_proc_team_id, @claim_is_note_vote, @save_changed_date, @is_mortgaged_property, @building_premise_info, @review_sent, @date_review_sent, @is_denied, @stated_claim_amount, @dont_take_in_mass_repayment)")
            InsertCommand.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")
            InsertCommand.AddParameterWithoutValue("@date_in", DbType.DateTime, 0, "date_in")
            InsertCommand.AddParameterWithoutValue("@include", DbType.Boolean, 0, "include")
            InsertCommand.AddParameterWithoutValue("@claim_date", DbType.DateTime, 0, "claim_date")
            InsertCommand.AddParameterWithoutValue("@claim_no", DbType.Int64, 0, "claim_no")
            InsertCommand.AddParameterWithoutValue("@claim_ref_id", DbType.Guid, 0, "claim_ref_id")
            InsertCommand.AddParameterWithoutValue("@building_info", DbType.String, 0, "building_info")
            InsertCommand.AddParameterWithoutValue("@building_sum", DbType.Currency, 0, "building_sum")
            InsertCommand.AddParameterWithoutValue("@building_rest", DbType.Currency, 0, "building_rest")
            InsertCommand.AddParameterWithoutValue("@claim_sum", DbType.Currency, 0, "claim_sum")
            InsertCommand.AddParameterWithoutValue("@number_line", DbType.Int64, 0, "number_line")
            InsertCommand.AddParameterWithoutValue("@perc_rate", DbType.Currency, 0, "perc_rate")
            InsertCommand.AddParameterWithoutValue("@perc_period", DbType.String, 30, "perc_period")
            InsertCommand.AddParameterWithoutValue("@commitment", DbType.String, 255, "commitment")
            InsertCommand.AddParameterWithoutValue("@claim", DbType.String, 0, "claim")
            InsertCommand.AddParameterWithoutValue("@note", DbType.String, 0, "note")
            InsertCommand.AddParameterWithoutValue("@reason", DbType.String, 0, "reason")
            InsertCommand.AddParameterWithoutValue("@exclude_date", DbType.DateTime, 0, "exclude_date")
            InsertCommand.AddParameterWithoutValue("@exclude_reason", DbType.String, 255, "exclude_reason")
            InsertCommand.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")
            InsertCommand.AddParameterWithoutValue("@canvote", DbType.Boolean, 0, "canvote")
            InsertCommand.AddParameterWithoutValue("@root_id", DbType.Guid, 0, "root_id")
            InsertCommand.AddParameterWithoutValue("@prev_id", DbType.Guid, 0, "prev_id")
            InsertCommand.AddParameterWithoutValue("@next_id", DbType.Guid, 0, "next_id")
            InsertCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
            InsertCommand.AddParameterWithoutValue("@status", DbType.Int16, 0, "status")
            InsertCommand.AddParameterWithoutValue("@datetime_added", DbType.DateTime, 0, "datetime_added")
            InsertCommand.AddParameterWithoutValue("@commitment_id", DbType.Guid, 0, "commitment_id")
            InsertCommand.AddParameterWithoutValue("@claim_group_id", DbType.Guid, 0, "claim_group_id")
            InsertCommand.AddParameterWithoutValue("@is_archive", DbType.Boolean, 0, "is_archive")
            InsertCommand.AddParameterWithoutValue("@prev_group_id", DbType.Guid, 0, "prev_group_id")
            InsertCommand.AddParameterWithoutValue("@comment", DbType.String, 0, "comment")
            InsertCommand.AddParameterWithoutValue("@receipt_date", DbType.DateTime, 0, "receipt_date")
            InsertCommand.AddParameterWithoutValue("@casebook_doc_id", DbType.Guid, 0, "casebook_doc_id")
            InsertCommand.AddParameterWithoutValue("@transaction_id", DbType.Guid, 0, "transaction_id")
            InsertCommand.AddParameterWithoutValue("@man_proc_team_id", DbType.Guid, 0, "man_proc_team_id")
            InsertCommand.AddParameterWithoutValue("@claim_is_note_vote", DbType.Boolean, 0, "claim_is_note_vote")
            InsertCommand.AddParameterWithoutValue("@save_changed_date", DbType.DateTime, 0, "save_changed_date")
            InsertCommand.AddParameterWithoutValue("@is_mortgaged_property", DbType.Boolean, 0, "is_mortgaged_property")
            InsertCommand.AddParameterWithoutValue("@building_premise_info", DbType.String, 0, "building_premise_info")
            InsertCommand.AddParameterWithoutValue("@review_sent", DbType.Byte, 0, "review_sent")
            InsertCommand.AddParameterWithoutValue("@date_review_sent", DbType.DateTime, 0, "date_review_sent")
            InsertCommand.AddParameterWithoutValue("@is_denied", DbType.Boolean, 0, "is_denied")
            InsertCommand.AddParameterWithoutValue("@stated_claim_amount", DbType.Currency, 0, "stated_claim_amount")
            InsertCommand.AddParameterWithoutValue("@dont_take_in_mass_repayment", DbType.Boolean, 0, "dont_take_in_mass_repayment")


            Me.UpdateCommand = CreateDbCommand("UPDATE CreditorClaim SET date_in=?, include=?, claim_date=?, claim_no=?, claim_ref_id=?, building_info=?, building_sum=?, building_rest=?, claim_sum=?, number_line=?, perc_rate=?, perc_period=?, commitment=?, claim=?, " + NoteFieldName() + "=?, reason=?, exclude_date=?, exclude_reason=?, registry_id=?, canvote=?, root_id=?, prev_id=?, next_id=?, author=?, status=?, datetime_added=?, commitment_id=?, claim_group_id=?, is_archive=?, prev_group_id=?, comment=?, receipt_date=?, casebook_doc_id=?, transaction_id=?, man_proc_team_id=?, claim_is_note_vote = ?, save_changed_date = ?, is_mortgaged_property = ?, building_premise_info = ?, review_sent = ?, date_review_sent = ?, is_denied = ?, stated_claim_amount=?, dont_take_in_mass_repayment = ? WHERE claim_id=?")
            UpdateCommand.AddParameterWithoutValue("date_in", DbType.DateTime, 0, "date_in")
            UpdateCommand.AddParameterWithoutValue("include", DbType.Boolean, 0, "include")
            UpdateCommand.AddParameterWithoutValue("claim_date", DbType.DateTime, 0, "claim_date")
            UpdateCommand.AddParameterWithoutValue("claim_no", DbType.Int64, 0, "claim_no")
            UpdateCommand.AddParameterWithoutValue("claim_ref_id", DbType.Guid, 255, "claim_ref_id")
            UpdateCommand.AddParameterWithoutValue("building_info", DbType.String, 0, "building_info")
            UpdateCommand.AddParameterWithoutValue("building_sum", DbType.Currency, 0, "building_sum")
            UpdateCommand.AddParameterWithoutValue("building_rest", DbType.Currency, 0, "building_rest")
            UpdateCommand.AddParameterWithoutValue("claim_sum", DbType.Currency, 0, "claim_sum")
            UpdateCommand.AddParameterWithoutValue("number_line", DbType.Int64, 0, "number_line")
            UpdateCommand.AddParameterWithoutValue("perc_rate", DbType.Currency, 0, "perc_rate")
            UpdateCommand.AddParameterWithoutValue("perc_period", DbType.String, 30, "perc_period")
            UpdateCommand.AddParameterWithoutValue("commitment", DbType.String, 255, "commitment")
            UpdateCommand.AddParameterWithoutValue("claim", DbType.String, 0, "claim")
            UpdateCommand.AddParameterWithoutValue("note", DbType.String, 0, "note")
            UpdateCommand.AddParameterWithoutValue("reason", DbType.String, 0, "reason")
            UpdateCommand.AddParameterWithoutValue("exclude_date", DbType.DateTime, 0, "exclude_date")
            UpdateCommand.AddParameterWithoutValue("exclude_reason", DbType.String, 255, "exclude_reason")
            UpdateCommand.AddParameterWithoutValue("registry_id", DbType.Guid, 0, "registry_id")
            UpdateCommand.AddParameterWithoutValue("canvote", DbType.Boolean, 0, "canvote")
            UpdateCommand.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")
            UpdateCommand.AddParameterWithoutValue("prev_id", DbType.Guid, 0, "prev_id")
            UpdateCommand.AddParameterWithoutValue("next_id", DbType.Guid, 0, "next_id")
            UpdateCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
            UpdateCommand.AddParameterWithoutValue("status", DbType.Int16, 0, "status")
            UpdateCommand.AddParameterWithoutValue("datetime_added", DbType.DateTime, 0, "datetime_added")
            UpdateCommand.AddParameterWithoutValue("commitment_id", DbType.Guid, 0, "commitment_id")
            UpdateCommand.AddParameterWithoutValue("claim_group_id", DbType.Guid, 0, "claim_group_id")
            UpdateCommand.AddParameterWithoutValue("is_archive", DbType.Boolean, 0, "is_archive")
            UpdateCommand.AddParameterWithoutValue("prev_group_id", DbType.Guid, 0, "prev_group_id")
            UpdateCommand.AddParameterWithoutValue("comment", DbType.String, 0, "comment")
            UpdateCommand.AddParameterWithoutValue("receipt_date", DbType.DateTime, 0, "receipt_date")
            UpdateCommand.AddParameterWithoutValue("casebook_doc_id", DbType.Guid, 0, "casebook_doc_id")
            UpdateCommand.AddParameterWithoutValue("transaction_id", DbType.Guid, 0, "transaction_id")
            UpdateCommand.AddParameterWithoutValue("man_proc_team_id", DbType.Guid, 0, "man_proc_team_id")
            UpdateCommand.AddParameterWithoutValue("claim_is_note_vote", DbType.Boolean, 0, "claim_is_note_vote")
            UpdateCommand.AddParameterWithoutValue("save_changed_date", DbType.DateTime, 0, "save_changed_date")
            UpdateCommand.AddParameterWithoutValue("is_mortgaged_property", DbType.Boolean, 0, "is_mortgaged_property")
            UpdateCommand.AddParameterWithoutValue("building_premise_info", DbType.String, 0, "building_premise_info")
            UpdateCommand.AddParameterWithoutValue("review_sent", DbType.Byte, 0, "review_sent")
            UpdateCommand.AddParameterWithoutValue("date_review_sent", DbType.DateTime, 0, "date_review_sent")
            UpdateCommand.AddParameterWithoutValue("is_denied", DbType.Boolean, 0, "is_denied")
            UpdateCommand.AddParameterWithoutValue("@stated_claim_amount", DbType.Currency, 0, "stated_claim_amount")
            UpdateCommand.AddParameterWithoutValue("dont_take_in_mass_repayment", DbType.Boolean, 0, "dont_take_in_mass_repayment")
            UpdateCommand.AddParameterWithoutValue("claim_id", DbType.Guid, 0, "claim_id")


            Me.updateIsRootCommand = CreateDbCommand("UPDATE CreditorClaim SET root_id=claim_id WHERE root_id IS NULL")
            Me.updatePrevNextToNullForAllCommand = CreateDbCommand("UPDATE CreditorClaim SET prev_id=NULL, next_id=NULL WHERE root_id=?")
            updatePrevNextToNullForAllCommand.AddParameterWithoutValue("@root_id", DbType.Guid, 0, "root_id")
            Me.updateLinksToNullForAllCommand = CreateDbCommand("UPDATE CreditorClaim SET prev_id=NULL, next_id=NULL, root_id=NULL WHERE registry_id=?")
            updateLinksToNullForAllCommand.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")
            Me.updatePrevIdToNullCommand = CreateDbCommand("UPDATE CreditorClaim SET prev_id=NULL WHERE prev_id=?")
            updatePrevIdToNullCommand.AddParameterWithoutValue("@prev_id", DbType.Guid, 0, "prev_id")
            Me.updateNextIdToNullCommand = CreateDbCommand("UPDATE CreditorClaim SET next_id=NULL WHERE next_id=?")
            updateNextIdToNullCommand.AddParameterWithoutValue("@next_id", DbType.Guid, 0, "next_id")
            Me.updatePrevIdNextIdRootIdToNullByClaimId = CreateDbCommand("UPDATE CreditorClaim SET next_id=NULL, prev_id = NULL, root_id = NULL WHERE claim_id=@claim_id")
            updatePrevIdNextIdRootIdToNullByClaimId.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")

            If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                Me.updatePrevCommand = CreateDbCommand("UPDATE CreditorClaim AS CC1 INNER JOIN CreditorClaim AS CC2 ON CC2.next_id = CC1.claim_id SET CC1.prev_id = CC2.claim_id WHERE CC1.prev_id IS NULL")
            ElseIf DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
                Me.updatePrevCommand = CreateDbCommand("UPDATE CreditorClaim SET prev_id = sub.cid FROM (SELECT next_id As nid, claim_id AS cid FROM CreditorClaim) sub WHERE sub.nid = claim_id AND prev_id IS NULL")
            Else
                Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
            End If

            Me.updateRegistryIdCommand = CreateDbCommand("UPDATE CreditorClaim SET registry_id=@new_registry_id WHERE root_id=@claim_id OR claim_ref_id=@claim_id")
            Me.updateClaimNumbersCommand = CreateDbCommand("UPDATE CreditorClaim SET number_line=@new_number_line, claim_no=@new_claim_no WHERE claim_id=@claim_id")
            Me.updateCurrentClaimByTransaction = CreateDbCommand("UPDATE CreditorClaim SET claim_date=@claim_date, claim_sum=@claim_sum, commitment=@commitment, is_mortgaged_property = @is_mortgaged_property WHERE claim_id=@claim_id")
            Me.updateCurrentClaimCommitmentByTransaction = CreateDbCommand("UPDATE CreditorClaim SET commitment=@commitment WHERE claim_id=@claim_id")
            Me.updateReviewSentByClaimId = CreateDbCommand("UPDATE CreditorClaim SET review_sent=2, date_review_sent=@date_review_sent WHERE claim_id=@claim_id")
            Me.updateCurrentClaimManProcTeamIdByTransaction = CreateDbCommand("UPDATE CreditorClaim SET man_proc_team_id=@man_proc_team_id WHERE claim_id=@claim_id")
            If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                Me.updateIsMortgagedPropertyByManProcId = CreateDbCommand("UPDATE CreditorClaim AS CC LEFT JOIN CreditorRegistry AS CR ON CR.registry_id = CC.registry_id SET CC.is_mortgaged_property = @is_mortgaged_property WHERE CR.manproc_id = @manproc_id")
            ElseIf DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
                Me.updateIsMortgagedPropertyByManProcId = CreateDbCommand("UPDATE CreditorClaim SET is_mortgaged_property = @is_mortgaged_property WHERE registry_id IN (SELECT registry_id FROM CreditorRegistry WHERE manproc_id = @manproc_id)")
            Else
                Throw New NotSupportedException("Данный тип подключения не поддерживается")
            End If
            Me.cleanClaimGroupId = CreateDbCommand("UPDATE CreditorClaim CC SET claim_group_id=NULL WHERE CC.claim_id=@claim_id")

            If DB.GConnectionType = DB.DBConnectionType.MsAccess Then
                setNewRegistryIdForPercentCommand = CreateDbCommand("UPDATE CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id SET CC.registry_id=@registry_id WHERE CR.queue=@queue AND CC.claim_ref_id IS NOT NULL AND CC.claim_id=@claim_id")
            ElseIf DB.GConnectionType = DB.DBConnectionType.PostgreSQL Then
                setNewRegistryIdForPercentCommand = CreateDbCommand("UPDATE CreditorClaim SET registry_id= @registry_id FROM (SELECT queue, registry_id FROM CreditorRegistry) cr WHERE cr.registry_id=CreditorClaim.registry_id AND cr.queue=@queue AND claim_ref_id IS NOT NULL AND claim_id = @claim_id")
            Else
                Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
            End If

            If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                setNewGroupIdForPercentCommand = CreateDbCommand("UPDATE CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id SET CC.claim_ref_id=@claim_group_id WHERE CR.queue=@queue AND CC.claim_ref_id IS NOT NULL AND CC.claim_id=@claim_id")
            ElseIf DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
                setNewGroupIdForPercentCommand = CreateDbCommand("UPDATE CreditorClaim SET claim_ref_id=@claim_group_id FROM (SELECT registry_id,queue FROM CreditorRegistry) cr WHERE cr.registry_id=CreditorClaim.registry_id AND cr.queue = @queue AND claim_ref_id IS NOT NULL AND claim_id = @claim_id")
            Else
                Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
            End If
            Me.clearManagerProcedureTeamIdByTeamId = CreateDbCommand("UPDATE CreditorClaim SET man_proc_team_id = null WHERE man_proc_team_id = @man_proc_team_id")

            Me.setNextIdCommand = CreateDbCommand("UPDATE CreditorClaim SET next_id=@next_id, root_id=@root_id WHERE claim_id=@claim_id")
            Me.setPrevIdCommand = CreateDbCommand("UPDATE CreditorClaim SET prev_id=@prev_id WHERE claim_id=@claim_id")
            Me.setStatusByClaimIdCommand = CreateDbCommand("UPDATE CreditorClaim SET status=@status WHERE claim_id=@claim_id")

            Me.countItemLinkedWitnCurClaim = CreateDbCommand("SELECT COUNT(*) FROM ItemListCreditorClaim WHERE claim_id = @claim_id")
            Me.checkLinkBetweenCurClaimAndAccountTransaction = CreateDbCommand("SELECT * FROM CreditorClaim WHERE claim_id = @claim_id AND transaction_id = @transaction_id")

        End Sub

        ''' <summary>
        ''' Quotes the note column in the insert and update column lists: square brackets for
        ''' Access, double quotes for PostgreSQL.
        ''' </summary>
        Private Function NoteFieldName() As String
            Return IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[note]", """note""")
        End Function

        ''' <summary>
        ''' Builds a new command on each call with the procedure id already bound. It has no root or
        ''' archive filter, so archived versions are returned as well.
        ''' </summary>
        Public Function GetAllIdsByManprocIdCommand(ByVal manprocId As Guid) As IDbCommand
            Dim sb As New Text.StringBuilder()
            sb.Append("SELECT CC.claim_id ")
            sb.Append("FROM CreditorClaim CC ")
            sb.Append("INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id ")
            sb.Append("WHERE CR.manproc_id=@manproc_id")

            Dim selectCommand As IDbCommand = CreateDbCommand(sb.ToString)
            selectCommand.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

            Return selectCommand
        End Function

        ''' <summary>
        ''' The GROUP BY returns each claim id once even when that claim has several history rows.
        ''' </summary>
        Public Function GetClaimIdWithHistsByManprocId(manprocId As Guid) As IDbCommand
            Dim sb As New Text.StringBuilder()
            sb.Append("SELECT CCH.claim_id FROM (CreditorClaimHistory CCH ")
            sb.Append("INNER JOIN CreditorClaim CC ON CC.claim_id = CCH.claim_id) ")
            sb.Append("INNER JOIN CreditorRegistry CR ON CR.registry_id = CC.registry_id ")
            sb.Append("WHERE CR.manproc_id = @manproc_id ")
            sb.Append("GROUP BY CCH.claim_id")

            Dim selectCommand As IDbCommand = CreateDbCommand(sb.ToString)
            selectCommand.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

            Return selectCommand
        End Function


    End Class

End Namespace
