' Runs a consistency audit over one procedure's creditor registry and writes every finding to a
' text log, whose file name LogReportFile exposes. Start calls Init, which loads registry, claim,
' history and pawn rows into one dataset, copies them into typed lists and builds the ordered
' queue/part list. It then runs four sections in a fixed order: creditors, claims, payment history
' and pawns. Each section wraps its rows as RegistryRecord and passes them to shared generic
' checks (duplicate numbers, gaps, date order along chains, note rules), alongside LINQ queries
' specific to that section. Print writes a list of findings under its heading only when the list
' has lines, and sets isErrors so the section can end with a no-errors line. The scratch fields
' list, listTempSt, listTempALL and isErrors are shared between all sections, so the checks must
' run one after another.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.BO

Public Class RegistryValidator
    Private Shared _Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(RegistryValidator))
    Private _LogReport As New WriteLog()
    ''' <summary>
    ''' Identifies the procedure whose rows Init loads and for which CheckHist builds its totals
    ''' arguments.
    ''' </summary>
    Private _ManProcId As Guid = System.Guid.Empty
    ''' <summary>
    ''' Decided once in the constructor. When True, Init adds queues 10 and 44 with four parts each,
    ''' and CheckClaims also runs the percent checks for queue 10.
    ''' </summary>
    Private _IsBuilder As Boolean = False

    Sub New(ByVal manprocId As Guid)
        _ManProcId = manprocId
        ' Takes deptor_id from the first ManagerProcedure row returned for the id. The flag is
        ' cached, so a later Start reuses it instead of asking again.
        _IsBuilder = GALRIRIX.AMA.Data.BO.DeptorBO.IsBuilder(GALRIRIX.AMA.Data.BO.ManagerProcedureBO.GetByManProcId(manprocId).ManagerProcedure(0).deptor_id, Nothing)
    End Sub

    ''' <summary>
    ''' Init must run first, because it replaces the log and refills every list that the sections
    ''' read. Each section writes its own heading and resets isErrors, so the section order fixes
    ''' only the order of the report. Calling Start again begins a fresh log and reloads the data.
    ''' </summary>
    Public Sub Start()
        Init()

        CheckCreditors()
        CheckClaims()
        CheckHist()
        CheckPawn()
    End Sub

    ''' <summary>
    ''' Returns the file of the current WriteLog. Init replaces _LogReport, so read this after Start
    ''' to get the report that was just written.
    ''' </summary>
    Public ReadOnly Property LogReportFile() As String
        Get
            Return _LogReport.LogFileName
        End Get
    End Property

    Private ds As CreditorRegistryDS
    ''' <summary>
    ''' Shared scratch list of message lines. Sections clear it, or replace it with a check's
    ''' result, before each Print, so its contents only mean something right after the call that
    ''' filled it.
    ''' </summary>
    Private list As ArrayList = New ArrayList()
    Private listTempSt As IEnumerable(Of String)
    ''' <summary>
    ''' Holds the current section's rows wrapped as RegistryRecord. It is a deferred Select, so
    ''' every check that enumerates it builds new RegistryRecord objects from the row lists.
    ''' </summary>
    Private listTempALL As IEnumerable(Of RegistryRecord)
    Private listClaims As List(Of CreditorRegistryDS.CreditorClaimRow) = New List(Of CreditorRegistryDS.CreditorClaimRow)()
    Private listRegistry As List(Of CreditorRegistryDS.CreditorRegistryRow) = New List(Of CreditorRegistryDS.CreditorRegistryRow)()
    Private listHist As List(Of CreditorRegistryDS.CreditorClaimHistoryRow) = New List(Of CreditorRegistryDS.CreditorClaimHistoryRow)()
    Private listPawn As List(Of CreditorRegistryDS.CreditorClaimPawnRow) = New List(Of CreditorRegistryDS.CreditorClaimPawnRow)()
    ''' <summary>
    ''' Ordered queue/part pairs that drive the per-queue checks and set the order in which their
    ''' findings appear.
    ''' </summary>
    Private listQueue As List(Of RegistryQueue) = New List(Of RegistryQueue)()

    Private tt As String
    ''' <summary>
    ''' Set by either Print overload and reset at the start of each section. A section that ends
    ''' with it False prints its no-errors line.
    ''' </summary>
    Private isErrors As Boolean

    ''' <summary>
    ''' Loads all four tables of the procedure into a new dataset and copies each table into its
    ''' typed list, so the checks can query plain lists. Creating a new WriteLog here means each
    ''' Start reports into a fresh log.
    ''' </summary>
    Private Sub Init()
        _LogReport = New WriteLog()
        ds = New CreditorRegistryDS()
        ' All four loaders fill tables of the same dataset, and the copying below runs only after
        ' every loader has returned.
        CreditorRegistryBO.GetList2(_ManProcId, ds, 0, 0, False, RegistryFilter.All, Nothing, False, Nothing, True)
        CreditorClaimBO.GetList2(_ManProcId, ds, 0, 0, False, False, True, Nothing)
        CreditorClaimHistoryBO.GetList(_ManProcId, ds, Nothing)
        CreditorClaimPawnBO.GetList(_ManProcId, ds)

        ' Clearing stops a second Start from adding the rows again on top of the earlier load.
        listRegistry.Clear()
        listClaims.Clear()
        listHist.Clear()
        listPawn.Clear()
        listQueue.Clear()

        For Each row As CreditorRegistryDS.CreditorRegistryRow In ds.CreditorRegistry
            listRegistry.Add(row)
        Next

        For Each row As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
            listClaims.Add(row)
        Next

        For Each row As CreditorRegistryDS.CreditorClaimHistoryRow In ds.CreditorClaimHistory
            listHist.Add(row)
        Next

        For Each row As CreditorRegistryDS.CreditorClaimPawnRow In ds.CreditorClaimPawn
            listPawn.Add(row)
        Next

        ' Queues 1, 2, 41 and 42 get one part each; queues 3, 43 and 50 get four parts. For a
        ' builder, queues 10 and 44 add four parts each, giving 25 pairs instead of 17. Only the
        ' names for queues 3, 10 and 50 receive the builder flag.
        listQueue.Add(New RegistryQueue(1, 1, StringUtils.CreditorQueueName2(1, 1, False, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(2, 1, StringUtils.CreditorQueueName2(2, 1, False, Domain.Declension.Padezh.Undefined)))
        If _IsBuilder Then
            listQueue.Add(New RegistryQueue(10, 1, StringUtils.CreditorQueueName2(10, 1, _IsBuilder, Domain.Declension.Padezh.Undefined)))
            listQueue.Add(New RegistryQueue(10, 2, StringUtils.CreditorQueueName2(10, 2, _IsBuilder, Domain.Declension.Padezh.Undefined)))
            listQueue.Add(New RegistryQueue(10, 3, StringUtils.CreditorQueueName2(10, 3, _IsBuilder, Domain.Declension.Padezh.Undefined)))
            listQueue.Add(New RegistryQueue(10, 4, StringUtils.CreditorQueueName2(10, 4, _IsBuilder, Domain.Declension.Padezh.Undefined)))
        End If
        listQueue.Add(New RegistryQueue(3, 1, StringUtils.CreditorQueueName2(3, 1, _IsBuilder, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(3, 2, StringUtils.CreditorQueueName2(3, 2, _IsBuilder, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(3, 3, StringUtils.CreditorQueueName2(3, 3, _IsBuilder, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(3, 4, StringUtils.CreditorQueueName2(3, 4, _IsBuilder, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(41, 1, StringUtils.CreditorQueueName2(41, 1, False, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(42, 1, StringUtils.CreditorQueueName2(42, 1, False, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(43, 1, StringUtils.CreditorQueueName2(43, 1, False, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(43, 2, StringUtils.CreditorQueueName2(43, 2, False, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(43, 3, StringUtils.CreditorQueueName2(43, 3, False, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(43, 4, StringUtils.CreditorQueueName2(43, 4, False, Domain.Declension.Padezh.Undefined)))
        If _IsBuilder Then
            listQueue.Add(New RegistryQueue(44, 1, StringUtils.CreditorQueueName2(44, 1, False, Domain.Declension.Padezh.Undefined)))
            listQueue.Add(New RegistryQueue(44, 2, StringUtils.CreditorQueueName2(44, 2, False, Domain.Declension.Padezh.Undefined)))
            listQueue.Add(New RegistryQueue(44, 3, StringUtils.CreditorQueueName2(44, 3, False, Domain.Declension.Padezh.Undefined)))
            listQueue.Add(New RegistryQueue(44, 4, StringUtils.CreditorQueueName2(44, 4, False, Domain.Declension.Padezh.Undefined)))
        End If
        Dim queue As Byte = 50
        listQueue.Add(New RegistryQueue(queue, 1, StringUtils.CreditorQueueName2(queue, 1, _IsBuilder, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(queue, 2, StringUtils.CreditorQueueName2(queue, 2, _IsBuilder, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(queue, 3, StringUtils.CreditorQueueName2(queue, 3, _IsBuilder, Domain.Declension.Padezh.Undefined)))
        listQueue.Add(New RegistryQueue(queue, 4, StringUtils.CreditorQueueName2(queue, 4, _IsBuilder, Domain.Declension.Padezh.Undefined)))
    End Sub

    ''' <summary>
    ''' Audits creditor registry rows: unnumbered creditors, registry numbers per creditor and per
    ''' group, archive numbers against the root, date and number order along chains, the note rules,
    ''' and the match between each creditor's entry date and its claims. A row is a root when
    ''' root_id equals registry_id; a row with a next_id is treated as an archive entry of its
    ''' chain.
    ''' </summary>
    Private Sub CheckCreditors()
        isErrors = False
        listTempALL = listRegistry.Select(Function(row) New RegistryRecord(row))
        _LogReport.WriteLogText("=== ПРОВЕРКА ЗАПИСЕЙ КРЕДИТОРОВ ===")
        ' номер по порядку в очереди
        list.Clear()


        ' Candidates are root rows without a number_line. A row is reported only when at least one
        ' included claim points at it through registry_id, so unnumbered creditors with no
        ' included claim are left alone.
        For Each found_row As CreditorRegistryDS.CreditorRegistryRow In listRegistry.Where(Function(row) row.root_id = row.registry_id AndAlso row.Isnumber_lineNull)
            Dim rootId As Guid = found_row.registry_id
            If listClaims.Where(Function(row) row.include AndAlso row.registry_id = rootId).Count() > 0 Then
                tt = "-"
                If (Not found_row.Isdate_inNull()) Then
                    tt = found_row.date_in.ToShortDateString()
                End If
                list.Add(String.Format(" - '{0}: '{1}' дата внесения кредитора {2}", found_row._queueString, found_row.name_grid, tt))
            End If
        Next
        Print("Кредиторы у которых есть вкл. требования не пронумерованы (№п/п):", list)

        ' Both helpers print their own sections, so their findings appear between the order-number
        ' check and the registry-number gap check.
        CheckOneCreditorHasNoDifferentNumbers(listRegistry)
        CheckDifferentCreditorsHasNoSameNumber(listRegistry)

        list.Clear()


        ' Every row with a creditor_no counts, archive rows included, so a number is treated as
        ' used if any record of a chain carries it.
        Dim listCreditors = listRegistry.Where(Function(r) Not r.Iscreditor_noNull).OrderBy(Function(r) r.creditor_no).Select(Function(r) r.creditor_no)
        ' GetNumberEmpty expects numbering to start at 1. For the numbers 1, 2, 4, 7 it yields "3"
        ' and "5-6".
        Dim listNumberEmpty = GetNumberEmpty(listCreditors)

        If listNumberEmpty.Count > 0 Then
            ' Converts the ArrayList of gap strings to a String array and joins them with commas,
            ' giving "3, 5-6" for the example above.
            Dim st As String = CType(listNumberEmpty.ToArray(GetType(String)), String()).Aggregate(Function(first, second) first + ", " + second)
            ' Registry-number gaps are reported as one titled line rather than as a list.
            Print(String.Format("В последовательности номеров кредиторов пропущены номера: {0}", st))
        End If


        'номер архивной записи по реестру не совпадает с итоговой
        listTempSt = listRegistry.SelectMany(Function(rArhiv) listRegistry, Function(rArhiv, rRoot) New With {.rArhiv = rArhiv, .rRoot = rRoot}).Where(Function(a) a.rArhiv.root_id = a.rRoot.root_id AndAlso Not a.rArhiv.Isnext_idNull AndAlso a.rRoot.root_id = a.rRoot.registry_id AndAlso Not a.rRoot.Iscreditor_noNull AndAlso Not a.rArhiv.Iscreditor_noNull AndAlso a.rArhiv.creditor_no <> a.rRoot.creditor_no).Select(Function(a) String.Format(" - '{0}' '{1}' номер архивной записи: {2}, номер итоговой записи {3}", a.rArhiv._queueString, a.rArhiv.name_grid, a.rArhiv.creditor_no, a.rRoot.creditor_no))
        ' The query above pairs every row with every row, so its cost grows with the square of the
        ' row count. It keeps pairs where the first row has a next_id, the second is the root of
        ' the same chain, both have a creditor_no, and the two numbers differ.
        Print("Номер архивной записи по реестру не совпадает с итоговой:", listTempSt.ToList())


        ' Кредиторы с одинаковыми номерами в очереди
        list = Check_NumberLine(listTempALL, "")
        ' An empty suffix leaves the number label in these messages unqualified. The history and
        ' pawn sections pass words that name their records.
        Print("Кредиторы с одинаковыми номерами (№п/п) в очереди:", list)

        'дата внесения архивной записи выше чем дата следующей записи
        list = Check_Date(listTempALL, "")
        Print("Даты внесения архивной записи выше чем дата следующей записи:", list)


        'номера в цепочке упорядочены по дате, а даты внесения в цепочке - нет
        listTempSt = Check_NumberAndDate(listTempALL)
        Print("В последовательности записей неупорядоченные даты внесения:", listTempSt.ToList())


        ' в последовательности номеров кредиторов нет пробелов          
        list = Check_NumberEmpty(listTempALL, False)
        ' Passing False skips the queue parts that CreditorClaimBO.IsQueuePercent marks, so
        ' creditor numbers are checked for gaps only in the other parts. The claim, history and
        ' pawn sections pass True.
        Print("В последовательности номеров (№п/п) не должно быть пробелов:", list)

        'Номера в цепочке должны возрастать от первой записи к итоговой
        listTempSt = Check_NumberSort(listTempALL, "")
        Print("Номера в цепочке должны возрастать от первой записи к итоговой:", listTempSt.ToList())

        'итоговые записи содержат отметки о изменении 
        listTempSt = Check_RootNoteEmpty(listTempALL, "")
        Print("Итоговые записи содержат отметки о изменении:", listTempSt.ToList())

        'архивные записи содержат пустые отметки о изменении 
        listTempSt = Check_ArchivNoteEmpty(listTempALL, "")
        Print("Архивные записи содержат пустые отметки о изменении:", listTempSt.ToList())

        '==============================================================
        list.Clear()
        ' Rows with a date_in and no prev_id are the first entries of their chains. Claims are
        ' matched against the chain's root id.
        For Each row As CreditorRegistryDS.CreditorRegistryRow In listRegistry.Where(Function(row2) Not row2.Isdate_inNull AndAlso row2.Isprev_idNull)
            Dim rootId As Guid = row.root_id
            Dim rootDateIn As DateTime = row.date_in
            ' Flags a chain that has included claims but none whose date_in equals this row's
            ' date_in exactly. DateTime equality also compares the time, so the same day with a
            ' different time still counts as a mismatch.
            If listClaims.Any(Function(claim) claim.registry_id = rootId AndAlso claim.include) AndAlso Not listClaims.Any(Function(claim2) claim2.include AndAlso Not claim2.Isdate_inNull AndAlso claim2.registry_id = rootId AndAlso claim2.date_in = rootDateIn) Then
                list.Add(String.Format(" - '{0}' у кредитора '{1}' нет требования с одинаковой датой внесения в реестр", row._queueString, row.name_grid))
            End If
        Next
        Print("Дата внесения записи о кредиторе должна быть равна дате внесения первой записи требования среди всех требований кредитора в данной части реестра:", list)

        'Print Errors:
        If isErrors Then
            _LogReport.WriteLogText("")
        Else
            Print("Ошибок нет")
        End If
    End Sub

    ''' <summary>
    ''' Registry numbers are compared within three groups of queues: {1, 2, 3, 10}, {41, 42, 43, 44}
    ''' and {50}. Equal numbers in different groups are therefore allowed.
    ''' </summary>
    Private Sub CheckDifferentCreditorsHasNoSameNumber(ByVal listRegistry As IList(Of CreditorRegistryDS.CreditorRegistryRow))
        Dim list = New ArrayList()
        Dim tmp = New ArrayList()

        Dim arr1 = New Integer() {1, 2, 3, 10}
        Dim arr2 = New Integer() {41, 42, 43, 44}
        Dim arr3 = New Integer() {50}

        tmp = CheckDifferentCreditorsHasNoSameNumberByQueue(listRegistry, arr1)
        list.AddRange(tmp)
        tmp = CheckDifferentCreditorsHasNoSameNumberByQueue(listRegistry, arr2)
        list.AddRange(tmp)
        tmp = CheckDifferentCreditorsHasNoSameNumberByQueue(listRegistry, arr3)
        list.AddRange(tmp)

        ' Distinct drops repeated message lines, which occur when two roots produce identical
        ' text.
        Print("Кредиторы с одинаковыми номерами по реестру:", list.ToArray().Distinct().ToList())
    End Sub

    ''' <summary>
    ''' Reports each root row in the group whose creditor_no is also held by a row, root or archive,
    ''' that belongs to another contact_id. Each clashing root gets its own line, and ordering by
    ''' creditor_no keeps the lines in number order.
    ''' </summary>
    Private Function CheckDifferentCreditorsHasNoSameNumberByQueue(ByVal listRegistry As IList(Of CreditorRegistryDS.CreditorRegistryRow), ByVal queueArray As IEnumerable(Of Integer)) As ArrayList
        Dim list = New ArrayList()

        ' Materialised once because the loop scans it again for every root.
        Dim listRootRegistry = listRegistry.Where(Function(r) queueArray.Contains(r.queue)).ToList()

        For Each reg In listRootRegistry.Where(Function(row) row.root_id = row.registry_id AndAlso Not row.Iscreditor_noNull).OrderBy(Function(row) row.creditor_no)
            Dim no = reg.creditor_no, contact = reg.contact_id

            ' Example: if root A of contact X has number 7 and any row of contact Y is also
            ' numbered 7, A is reported. Other rows of X numbered 7 don't count.
            If listRootRegistry.Any(Function(row) Not row.Iscreditor_noNull AndAlso row.creditor_no = no AndAlso row.contact_id <> contact) Then
                list.Add(String.Format(" - '{0}' '{1}' номер: {2}", reg._queueString, reg.name_grid, reg.creditor_no))
            End If
        Next

        Return list
    End Function

    ''' <summary>
    ''' Uses the same three queue groups as the check above, so a creditor may hold different
    ''' numbers in different groups without being reported.
    ''' </summary>
    Private Sub CheckOneCreditorHasNoDifferentNumbers(ByVal listRegistry As IList(Of CreditorRegistryDS.CreditorRegistryRow))
        Dim list = New ArrayList()
        Dim tmp = New ArrayList()

        Dim arr1 = New Integer() {1, 2, 3, 10}
        Dim arr2 = New Integer() {41, 42, 43, 44}
        Dim arr3 = New Integer() {50}

        tmp = CheckOneCreditorHasNoDifferentNumbersByQueue(listRegistry, arr1)
        list.AddRange(tmp)
        tmp = CheckOneCreditorHasNoDifferentNumbersByQueue(listRegistry, arr2)
        list.AddRange(tmp)
        tmp = CheckOneCreditorHasNoDifferentNumbersByQueue(listRegistry, arr3)
        list.AddRange(tmp)

        Print("Один кредитор имеет разные номера в реестре:", list.ToArray().Distinct().ToList())
    End Sub

    ''' <summary>
    ''' For each contact in the group, gathers the distinct creditor_no values across all its rows,
    ''' archive ones included. The contact is reported once when it has two or more values.
    ''' </summary>
    Private Function CheckOneCreditorHasNoDifferentNumbersByQueue(ByVal listRegistry As IList(Of CreditorRegistryDS.CreditorRegistryRow), ByVal queueArray As IEnumerable(Of Integer)) As ArrayList
        Dim list = New ArrayList()

        ' Left deferred, so the queue filter runs again for each contact.
        Dim listRootRegistry = listRegistry.Where(Function(r) queueArray.Contains(r.queue))

        For Each contact_id In listRootRegistry.Select(Function(row) row.contact_id).Distinct()
            Dim list2 = listRootRegistry.Where(Function(row) row.contact_id = contact_id AndAlso Not row.Iscreditor_noNull).OrderBy(Function(row) row.creditor_no)
            ' Ordering before ToString keeps numeric order, and Distinct keeps first occurrences.
            ' The numbers 10, 9, 10 therefore give "9, 10" rather than the string order "10, 9".
            Dim list2Numbers = list2.Select(Function(row) row.creditor_no.ToString()).Distinct()
            If list2Numbers.Count() > 1 Then
                Dim numbers As String = list2Numbers.Aggregate(Function(first, second) first + ", " + second)
                ' The count above guarantees that list2 has rows, so its first row supplies the
                ' queue label and the name.
                list.Add(String.Format(" - '{0}' '{1}' номера в реестре: {2}", list2(0)._queueString, list2(0).name_grid, numbers))
            End If
        Next

        Return list
    End Function

    ''' <summary>
    ''' Audits claim rows with the generic checks plus claim rules: numbers unique within a queue
    ''' outside shared groups, archive and root agreeing on number and inclusion, exclusion dates
    ''' not before entry, and percent claims of queues 3 and 10 agreeing with the claims they refer
    ''' to. A claim row is a root when root_id equals claim_id.
    ''' </summary>
    Private Sub CheckClaims()
        isErrors = False
        listTempALL = listClaims.Select(Function(row) New RegistryRecord(row))
        _LogReport.WriteLogText("=== ПРОВЕРКА ЗАПИСЕЙ ТРЕБОВАНИЙ ===")
        ' включенные требования пронумерованы

        listTempSt = listClaims.Where(Function(claim) claim.include AndAlso claim.Isnumber_lineNull).Select(Function(claim) String.Format(" - '{0}: '{1}'", claim._queueString, claim._name))
        Print("Включенные требования не пронумерованы (№п/п):", listTempSt.ToList())


        ' Требования с одинаковыми номерами в очереди
        list.Clear()
        ' Each queue is taken once and its parts are ignored, so claim numbers must be unique
        ' across all parts of a queue.
        For Each queue As Byte In listQueue.Select(Function(r) r.Queue).Distinct()
            ' Only numbered, non-archive root claims of the queue take part.
            Dim listQueueClaims As List(Of CreditorRegistryDS.CreditorClaimRow) = listClaims.Where(Function(claim) Not claim.Isclaim_noNull AndAlso claim.root_id = claim.claim_id AndAlso claim._queue = queue AndAlso Not claim.is_archive).Select(Function(claim) claim).ToList()
            ' Two different claims with equal claim_no and status clash unless both belong to the
            ' same claim group. A grouped claim never clashes with an ungrouped one. The self-join
            ' sees each pair in both orders, so both members yield a line; Distinct removes
            ' repeated lines within the queue.
            listTempSt = listQueueClaims.SelectMany(Function(c1) listQueueClaims, Function(c1, c2) New With {.c1 = c1, .c2 = c2}).Where(Function(a) a.c1.claim_id <> a.c2.claim_id AndAlso a.c1._queue = a.c2._queue AndAlso a.c1.claim_no = a.c2.claim_no AndAlso a.c1.status = a.c2.status AndAlso ((a.c1.Isclaim_group_idNull AndAlso a.c2.Isclaim_group_idNull) OrElse (Not a.c1.Isclaim_group_idNull AndAlso Not a.c2.Isclaim_group_idNull AndAlso a.c1.claim_group_id <> a.c2.claim_group_id))).OrderBy(Function(a) a.c1.claim_no).Select(Function(a) String.Format(" - '{0}: '{1}' номер {2}", a.c1._queueString, a.c1._name, a.c1.claim_no))
            list.AddRange(listTempSt.Distinct().ToList())
        Next
        Print("Требования с одинаковыми номерами по реестру:", list)


        'номер архивной записи по реестру не совпадает с итоговой
        listTempSt = listClaims.SelectMany(Function(arhiv) listClaims, Function(arhiv, root) New With {.arhiv = arhiv, .root = root}).Where(Function(a) a.arhiv.root_id = a.root.root_id AndAlso Not a.arhiv.Isnext_idNull AndAlso a.root.root_id = a.root.claim_id AndAlso Not a.arhiv.Isclaim_noNull AndAlso Not a.root.Isclaim_noNull AndAlso a.arhiv.claim_no <> a.root.claim_no).Select(Function(a) String.Format(" - '{0}' '{1}' номер архивной записи: {2}, номер итоговой записи {3}", a.arhiv._queueString, a.arhiv._name, a.arhiv.claim_no, a.root.claim_no))
        ' The query above mirrors the creditor archive check: each claim row with a next_id is
        ' compared with the root of its chain, and differing claim_no values are reported.
        Print("Номер архивной записи по реестру не совпадает с итоговой:", listTempSt.ToList())


        ' нет пробелов в номерах, всегда
        list = Check_NumberEmpty2(listTempALL, True)
        ' Unlike Check_NumberEmpty, this reads Number instead of NumberLine. It keeps only values
        ' above zero, works per queue across all parts, and builds the queue name with part 0.
        Print("В последовательности номеров требований не должно быть пробелов:", list)


        ' требования с одинаковыми номерами в очереди
        list = Check_NumberLine(listTempALL, "")
        Print("Требования с одинаковыми номерами (№п/п) в очереди:", list)


        'дата внесения архивной записи выше чем дата следующей записи
        list = Check_Date(listTempALL, "")
        Print("Даты внесения архивной записи выше чем дата следующей записи:", list)


        'номера в цепочке упорядочены по дате, а даты внесения в цепочке - нет
        listTempSt = Check_NumberAndDate(listTempALL)
        Print("В последовательности записей неупорядоченные даты внесения:", listTempSt.ToList())


        ' в последовательности номеров требований нет пробелов          
        list = Check_NumberEmpty(listTempALL, True)
        ' Runs the per-part NumberLine gap check with percent parts included.
        Print("В последовательности номеров (№п/п) не должно быть пробелов:", list)

        'Номера в цепочке должны возрастать от первой записи к итоговой
        listTempSt = Check_NumberSort(listTempALL, "")
        Print("Номера в цепочке должны возрастать от первой записи к итоговой:", listTempSt.ToList())

        'Итоговые записи содержат отметки о изменении 
        listTempSt = Check_RootNoteEmpty(listTempALL, "")
        Print("Итоговые записи содержат отметки о изменении:", listTempSt.ToList())


        'Архивные записи содержат пустые отметки о изменении 
        listTempSt = Check_ArchivNoteEmpty(listTempALL, "")
        Print("Архивные записи содержат пустые отметки о изменении:", listTempSt.ToList())


        list.Clear()
        ' исключенные архивные записи
        For Each row As CreditorRegistryDS.CreditorClaimRow In listClaims.Where(Function(row2) row2.root_id <> row2.claim_id AndAlso Not row2.Isexclude_dateNull)
            ' Each row reaching here is a non-root claim with an exclude_date, and every one is
            ' reported, numbered or not.
            tt = "-"
            If Not row.Isnumber_lineNull Then
                tt = row.number_line.ToString()
            End If
            list.Add(String.Format(" - '{0}' {1} номер (№п/п) {2}", row._queueString, row._name, tt))
        Next
        Print("Исключенные архивные записи:", list)


        'Архив включено, Итого исключено
        listTempSt = listClaims.SelectMany(Function(arhiv) listClaims, Function(arhiv, root) New With {.arhiv = arhiv, .root = root}).Where(Function(a) a.arhiv.root_id = a.root.root_id AndAlso Not a.arhiv.Isnext_idNull AndAlso a.root.root_id = a.root.claim_id AndAlso a.arhiv.include <> a.root.include).[Select](Function(a) String.Format(" - '{0}' {1} архивная запись {2}включена, итоговая запись {3}включена", a.arhiv._queueString, a.arhiv._name, CStr(IIf(a.arhiv.include, "", "не")), CStr(IIf(a.root.include, "", "не"))))
        ' The query above pairs each archive row that has a next_id with its chain's root and
        ' reports the pair when the include flags differ. The IIf inserts the negation word only
        ' for a flag that is False.
        Print("У архивных записей не совпадает состояние включения с итоговой:", listTempSt.ToList())

        'дата исключение итоговой записи меньше чем дата внесения требования
        listTempSt = listClaims.SelectMany(Function(arhiv) listClaims, Function(arhiv, root) New With {.arhiv = arhiv, .root = root}).Where(Function(a) a.arhiv.root_id = a.root.root_id AndAlso a.root.root_id = a.root.claim_id AndAlso a.arhiv.Isprev_idNull AndAlso Not a.arhiv.Isdate_inNull AndAlso Not a.root.Isexclude_dateNull AndAlso a.arhiv.date_in > a.root.exclude_date).[Select](Function(a) String.Format(" - '{0}' {1} номер (№п/п) {2}", a.arhiv._queueString, a.arhiv._name, CStr(IIf(IsDBNull(a.arhiv("number_line")), "-", a.arhiv("number_line")))))
        ' The query above compares the first row of each chain (no prev_id) with its root. It
        ' reports when the root's exclude_date is earlier than that row's date_in. number_line is
        ' read through the row indexer, so a DBNull prints as a dash.
        Print("Дата исключения итоговой записи меньше чем дата внесения:", listTempSt.ToList())


        'дата внесения мораторных процентов раньше чем само требование
        If (_IsBuilder) Then
            ' Queue 10 percent checks run only for builders, matching the queues Init adds.
            CheckPercentClaimsByDate(10)
        End If
        CheckPercentClaimsByDate(3)

        'требование не включено, а погашение включено 
        If (_IsBuilder) Then
            CheckPercentClaimsByInclude(10)
        End If
        CheckPercentClaimsByInclude(3)

        'Print Errors:
        If isErrors Then
            _LogReport.WriteLogText("")
        Else
            Print("Ошибок нет")
        End If
    End Sub

    ''' <summary>
    ''' Reports percent claims of the given queue (those with a claim_ref_id for which
    ''' CreditorClaimBO.IsQueuePercent holds) when no row of the referenced chain, matched by its
    ''' root_id, has a date_in on or before the percent claim's date_in. Archive rows of percent
    ''' claims are examined too.
    ''' </summary>
    Private Sub CheckPercentClaimsByDate(ByVal queue As Integer)
        list.Clear()
        For Each claim As CreditorRegistryDS.CreditorClaimRow In listClaims.Where(Function(row) Not row.Isclaim_ref_idNull AndAlso Not row.Isdate_inNull AndAlso row._queue = queue AndAlso CreditorClaimBO.IsQueuePercent(row._queue, row._part))
            Dim claim_ref_id As Guid = claim.claim_ref_id
            Dim date_in As DateTime = claim.date_in

            ' Example: a percent claim entered on day 12 that refers to a chain with rows dated
            ' day 15 and day 20 is reported. A single chain row dated day 12 or earlier clears it.
            If (listClaims.Where(Function(row) row.root_id = claim_ref_id AndAlso Not row.Isdate_inNull AndAlso row.date_in <= date_in).Count() = 0) Then
                tt = "-"
                If Not claim.Isnumber_lineNull Then
                    tt = claim.number_line.ToString()
                End If
                list.Add(String.Format(" - {0} номер (№п/п) {1}", claim._name, tt))
            End If
        Next

        ' Traced for the shown calls: queue 10 gives "3"; queue 3 gives "4" for a builder and "3"
        ' otherwise.
        Dim strQueue As String = IIf(queue = 10 OrElse queue = 43, "3", IIf(_IsBuilder OrElse queue = 44, "4", "3"))
        If (queue = 50) Then
            Print("Мораторные проценты по очереди перед распределением ликвидационной квоты внесены раньше, чем само требование:", list)
        Else
            Print(String.Format("Мораторные проценты по {0} очереди внесены раньше, чем само требование:", strQueue), list)
        End If
    End Sub

    ''' <summary>
    ''' Reports included root percent claims whose referenced claim is not included. The referenced
    ''' claim is found by claim_id, not by root_id as in the date check. Both claims are listed, the
    ''' referenced one first. A reference that matches no loaded row is ignored.
    ''' </summary>
    Private Sub CheckPercentClaimsByInclude(ByVal queue As Integer)
        list.Clear()

        For Each claim As CreditorRegistryDS.CreditorClaimRow In listClaims.Where(Function(row) Not row.Isclaim_ref_idNull AndAlso row.claim_id = row.root_id AndAlso row.include AndAlso row._queue = queue AndAlso CreditorClaimBO.IsQueuePercent(row._queue, row._part))
            Dim claim_ref_id As Guid = claim.claim_ref_id
            Dim croot As CreditorRegistryDS.CreditorClaimRow = listClaims.FirstOrDefault(Function(row) row.claim_id = claim_ref_id)

            If (croot IsNot Nothing AndAlso Not croot.include) Then
                tt = "-"
                If Not croot.Isclaim_noNull Then
                    tt = croot.claim_no.ToString()
                End If
                list.Add(String.Format(" - {0}: {1} номер {2}", croot._queueString, croot._name, tt))
                tt = "-"
                If Not claim.Isclaim_noNull Then
                    tt = claim.claim_no.ToString()
                End If
                list.Add(String.Format(" - {0}: {1} номер {2}", claim._queueString, claim._name, tt))
            End If
        Next

        Dim strQueue As String = IIf(queue = 10 OrElse queue = 43, "3", IIf(_IsBuilder OrElse queue = 44, "4", "3"))
        If (queue = 50) Then
            Print("Мораторные проценты по очереди перед распределением ликвидационной квоты включены в реестр, а само требование не включено:", list)
        Else
            Print(String.Format("Мораторные проценты по {0} очереди включены в реестр, а само требование не включено:", strQueue), list)
        End If
    End Sub

    ''' <summary>
    ''' Audits payment history rows. The duplicate and gap checks use listTotals, the rows that
    ''' RegistryFacade returns for each queue/part. The unnumbered, chain, date, note and sum checks
    ''' use the history rows Init loaded. Each row is wrapped together with its claim, found by
    ''' claim_id, which supplies the queue label and name for messages.
    ''' </summary>
    Private Sub CheckHist()
        isErrors = False
        listTempALL = listHist.Select(Function(row) New RegistryRecord(row, GetClaimById(row.claim_id)))


        ' результаты расчетов погашений
        Dim _regArgs As New RegistryTotalsArgs(_ManProcId, Nothing)
        Dim _listHist As New List(Of CreditorRegistryDS.CreditorClaimHistoryRow)()

        For Each que In listQueue
            ' Rows are collected queue by queue in listQueue order, with the part passed through
            ' CreditorClaimBO.ConvertClaimPart.
            _listHist.AddRange(RegistryFacade.GetCreditorClaimHistoryListByQueue(_regArgs, que.Queue, CreditorClaimBO.ConvertClaimPart(que.Queue, que.Part), False, DateTime.MaxValue, False, Nothing))
        Next
        ' Deferred like listTempALL, so each check that enumerates it wraps the collected rows
        ' again.
        Dim listTotals As IEnumerable(Of RegistryRecord) = _listHist.Select(Function(row) New RegistryRecord(row, GetClaimById(row.claim_id)))

        _LogReport.WriteLogText("=== ПРОВЕРКА ПОГАШЕНИЙ ===")


        list.Clear()
        ' номер погашения по порядку
        For Each row As CreditorRegistryDS.CreditorClaimHistoryRow In listHist.Where(Function(row2) row2.root_id = row2.hist_id AndAlso row2.Isnumber_lineNull)
            ' A root history row without a number_line is reported only when the chain of its
            ' claim (claim rows whose root_id equals the history claim_id) contains an included
            ' row.
            Dim claimId As Guid = row.claim_id

            If listClaims.Where(Function(row2) row2.include AndAlso row2.root_id = claimId).Count() > 0 Then
                tt = "-"
                If Not row.Isdate_inNull Then
                    tt = row.date_in.ToShortDateString()
                End If

                ' The label prefix here uses the claim's number_line, whereas FormatHistory uses
                ' claim_no.
                Dim claim As CreditorRegistryDS.CreditorClaimRow = GetClaimById(claimId)
                Dim name As String = claim._name
                If Not claim.Isnumber_lineNull Then
                    name = String.Format("требование №{0} {1}", claim.number_line, name)
                End If

                list.Add(String.Format(" - '{0}: '{1}' дата внесения погашения {2}", claim._queueString, name, tt))
            End If

        Next
        Print("Погашения у вкл. требований не пронумерованы (№п/п):", list)


        ' Погашения с одинаковыми номерами в очереди
        list = Check_NumberLine(listTotals, " погашения")
        ' Rows in this list that have no Id get the alternate message from Check_NumberLine.
        Print("Погашения\исключения с одинаковыми номерами (№п/п) в очереди:", list)


        'дата внесения архивной записи выше чем дата следующей записи
        list = Check_Date(listTempALL, " погашения")
        Print("Даты внесения архивной записи выше чем дата следующей записи:", list)


        'номера в цепочке упорядочены по дате, а даты внесения в цепочке - нет
        listTempSt = Check_NumberAndDate(listTempALL)
        Print("В последовательности записей неупорядоченные даты внесения:", listTempSt.ToList())


        ' в последовательности номеров погашений нет пробелов          
        list = Check_NumberEmpty(listTotals, True)
        Print("В последовательности номеров (№п/п) не должно быть пробелов:", list)

        'Номера в цепочке должны возрастать от первой записи к итоговой
        listTempSt = Check_NumberSort(listTempALL, " погашения")
        Print("Номера в цепочке должны возрастать от первой записи к итоговой:", listTempSt.ToList())

        'Итоговые записи содержат отметки о изменении 
        listTempSt = Check_RootNoteEmpty(listTempALL, " погашения")
        Print("Итоговые записи содержат отметки о изменении:", listTempSt.ToList())


        'Архивные записи содержат пустые отметки о изменении 
        listTempSt = Check_ArchivNoteEmpty(listTempALL, " погашения")
        Print("Архивные записи содержат пустые отметки о изменении:", listTempSt.ToList())

        'дата внесения погашения меньше чем дата внесения требования
        list.Clear()
        ' A history row is reported when the claim found by its claim_id is included and no row of
        ' that claim's chain has a date_in on or before the history date_in.
        For Each hist As CreditorRegistryDS.CreditorClaimHistoryRow In listHist.Where(Function(row) Not row.Isdate_inNull)
            Dim date_in As DateTime = hist.date_in
            Dim claim_id As Guid = hist.claim_id
            Dim claim = GetClaimById(claim_id)
            If (claim.include AndAlso listClaims.Where(Function(row) row.root_id = claim_id AndAlso Not row.Isdate_inNull AndAlso row.date_in <= date_in).Count() = 0) Then
                list.Add(FormatHistory(hist, claim))
            End If
        Next
        Print("Дата внесения погашения меньше даты внесения требования:", list)


        'процент и сумма долга правильно расчитаны

        list = Check_Hist_Summ(New RegistryTotalsCalculator(_regArgs))
        ' Check_Hist_Summ returns a new list, which replaces the shared list for this Print.
        Print("Сумма долга или процентное отношение к сумме требований указаны не верно:", list)

        list.Clear()

        ' Selects rows entered before their own date_paid. They are reported only when the claim
        ' chain has an included row.
        For Each hist As CreditorRegistryDS.CreditorClaimHistoryRow In listHist.Where(Function(row) Not row.Isdate_inNull AndAlso row.date_in < row.date_paid)
            Dim claim_id As Guid = hist.claim_id
            Dim claim = GetClaimById(claim_id)
            If (listClaims.Where(Function(row) row.include AndAlso row.root_id = claim_id).Count() > 0) Then

                list.Add(FormatHistory(hist, claim))
            End If
        Next
        Print("Дата внесения записи меньше чем дата погашения:", list)

        If isErrors Then
            _LogReport.WriteLogText("")
        Else
            Print("Ошибок нет")
        End If
    End Sub

    ''' <summary>
    ''' Builds one message line for a history row. The claim prefix uses claim_no, and a missing
    ''' history number_line prints as a dash.
    ''' </summary>
    Private Function FormatHistory(ByVal history As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal claim As CreditorRegistryDS.CreditorClaimRow) As String
        tt = "-"

        If Not history.Isnumber_lineNull Then
            tt = history.number_line.ToString()
        End If
        Dim name = claim._name
        If (Not claim.Isclaim_noNull()) Then
            name = String.Format("требование №{0} {1}", claim.claim_no, name)
        End If
        Return String.Format(" - '{0}' {1} номер погашения (№п/п) {2}", claim._queueString, name, tt)
    End Function

    ''' <summary>
    ''' Audits pawn rows with the same unnumbered, duplicate, chain, gap, date and note checks as
    ''' the history section, all run over the loaded pawn rows. It also reports pawns entered before
    ''' every row of their included claim.
    ''' </summary>
    Private Sub CheckPawn()
        isErrors = False
        listTempALL = listPawn.Select(Function(row) New RegistryRecord(row, GetClaimById(row.claim_id)))
        _LogReport.WriteLogText("=== ПРОВЕРКА ЗАЛОГОВЫХ ОБЯЗАТЕЛЬСТВ ===")

        ' номер по порядку
        list.Clear()
        ' Root pawn rows without a number_line are reported only for claims whose chain has an
        ' included row.
        For Each row As CreditorRegistryDS.CreditorClaimPawnRow In listPawn.Where(Function(ri) ri.root_id = ri.pawn_id AndAlso ri.Isnumber_lineNull)
            Dim claimId As Guid = row.claim_id
            If listClaims.Where(Function(r) r.include AndAlso r.root_id = claimId).Count() > 0 Then
                tt = "-"
                If Not row.Isdate_inNull Then
                    tt = row.date_in.ToShortDateString()
                End If


                Dim claim As CreditorRegistryDS.CreditorClaimRow = GetClaimById(claimId)
                Dim name As String = claim._name
                If Not claim.Isnumber_lineNull Then
                    name = String.Format("требование №{0} {1}", claim.number_line, name)
                End If
                list.Add(String.Format(" - '{0}: '{1}' дата внесения залога {2}", claim._queueString, name, tt))
            End If
        Next
        Print("Залоговые требования у вкл. требований не пронумерованы (№п/п):", list)

        ' залоговые обязательства с одинаковыми номерами в очереди
        list = Check_NumberLine(listTempALL, " залога")
        Print("Залоговые обязательства с одинаковыми номерами (№п/п) в очереди:", list)

        'дата внесения архивной записи выше чем дата следующей записи
        list = Check_Date(listTempALL, " залога")
        Print("Даты внесения архивной записи выше чем дата следующей записи:", list)


        'номера в цепочке упорядочены по дате, а даты внесения в цепочке - нет
        listTempSt = Check_NumberAndDate(listTempALL)
        Print("В последовательности записей неупорядоченные даты внесения:", listTempSt.ToList())


        ' в последовательности номеров залогов нет пробелов          
        list = Check_NumberEmpty(listTempALL, True)
        Print("В последовательности номеров (№п/п) не должно быть пробелов:", list)


        'Номера в цепочке должны возрастать от первой записи к итоговой
        listTempSt = Check_NumberSort(listTempALL, " залога")
        Print("Номера в цепочке должны возрастать от первой записи к итоговой:", listTempSt.ToList())

        'Итоговые записи содержат отметки о изменении 
        listTempSt = Check_RootNoteEmpty(listTempALL, " залога")
        Print("Итоговые записи содержат отметки о изменении:", listTempSt.ToList())


        'Архивные записи содержат пустые отметки о изменении 
        listTempSt = Check_ArchivNoteEmpty(listTempALL, " залога")
        Print("Архивные записи содержат пустые отметки о изменении:", listTempSt.ToList())

        'дата внесения залогового обязательства меньше чем дата внесения требования
        list.Clear()
        ' Same rule as for history rows: an included claim must have a chain row dated on or
        ' before the pawn's date_in.
        For Each pawn As CreditorRegistryDS.CreditorClaimPawnRow In listPawn.Where(Function(row) Not row.Isdate_inNull)
            Dim claim_id As Guid = pawn.claim_id
            Dim date_in As DateTime = pawn.date_in
            Dim claim = GetClaimById(claim_id)
            If (claim.include AndAlso listClaims.Where(Function(row) row.root_id = claim_id AndAlso Not row.Isdate_inNull AndAlso row.date_in <= date_in).Count() = 0) Then
                tt = "-"
                If Not pawn.Isnumber_lineNull Then
                    tt = pawn.number_line.ToString()
                End If
                Dim name = claim._name
                If (Not claim.Isnumber_lineNull()) Then
                    name = String.Format("требование №{0} {1}", claim.number_line, name)
                End If

                list.Add(String.Format(" - '{0}' {1} номер залога (№п/п) {2}", claim._queueString, name, tt))
            End If
        Next
        Print("Дата внесения залоговых обязательств меньше даты внесения требования:", list)

        If isErrors Then
            _LogReport.WriteLogText("")
        Else
            Print("Ошибок нет")
        End If
    End Sub

    ''' <summary>
    ''' For every history row that is not a chain root, recomputes the percent and the remaining
    ''' debt the row should show and compares them with the stored values as formatted strings. The
    ''' percent comes from the calculator built on the procedure's totals arguments. The remaining
    ''' sum comes from RegistryTotalsCalculator.CalcHistoryRestSum over the claim chain and the
    ''' payments counted up to this one.
    ''' </summary>
    Private Function Check_Hist_Summ(ByVal _registryCalc As RegistryTotalsCalculator) As ArrayList
        Dim list As ArrayList = New ArrayList()
        For Each hist As CreditorRegistryDS.CreditorClaimHistoryRow In listHist.Where(Function(h) h.root_id <> h.hist_id)
            Dim claim_id As Guid = hist.claim_id

            Dim claim As CreditorRegistryDS.CreditorClaimRow = GetClaimById(hist.claim_id)

            ' все записи требования: исключения, приостановленные, досрочно погашенные
            Dim clListNoInclude = listClaims.Where(Function(c) c.root_id = claim_id).ToList()
            ' -1 marks an unnumbered row. With it, the number test below admits only rows numbered
            ' under -1, so the selection rests on date_paid.
            Dim maxNumber As Long = -1
            Dim dat = hist.date_paid
            If (Not hist.Isnumber_lineNull) Then
                maxNumber = hist.number_line
            End If
            ' все погашения
            Dim hList = listHist.Where(Function(h) h.claim_id = claim_id AndAlso (h.date_paid <= dat OrElse ((Not h.Isnumber_lineNull AndAlso h.number_line < maxNumber)))).ToList() ' номер был в запросе чтобы учесть дату погашения<>дата внесения

            ' hList above holds the claim's history rows paid on or before this row's date_paid,
            ' plus rows numbered lower than this one even if paid later, and it includes this row
            ' itself. Example: #1 paid day 5, #2 day 9, #3 day 7. For #2 all three qualify; for
            ' #3, #1 qualifies by date, #2 by number, and #3 itself.
            Dim strPercent As String = _registryCalc.CalcHistoryPercent(hist, claim._queue, claim._part).ToString("P")
            Dim strSumm As String = RegistryTotalsCalculator.CalcHistoryRestSum(hList, clListNoInclude, hist.date_in, hist.date_paid).ToString("#,###,###,###,##0.00")
            tt = "-"
            If Not hist.Isnumber_lineNull Then
                tt = hist.number_line.ToString()
            End If
            Dim name = claim._name
            If (Not claim.Isnumber_lineNull()) Then
                name = String.Format("требование №{0} {1}", claim.number_line, name)
            End If
            ' Comparing formatted strings ignores differences below the display precision. With
            ' the usual two decimals of "P", 0.12344 and 0.12341 both round to 12.34 percent, so
            ' neither is reported.
            If hist.percent.ToString("P") <> strPercent Then
                list.Add(String.Format(" - '{0}' {1} номер погашения (№п/п) {2}, процентное отношение к сумме требований данной очереди указано {3} а должно быть {4}", claim._queueString, name, tt, hist.percent.ToString("P"), strPercent))
            End If
            ' The sum format has two decimals, so a stored sum and a computed sum that round to
            ' the same value are not reported.
            If (hist.sum_rest.ToString("#,###,###,###,##0.00") <> strSumm) Then
                list.Add(String.Format(" - '{0}' {1} номер погашения (№п/п) {2}, сумма долга на дату погашения указана {3} а должно быть {4}", claim._queueString, name, tt, hist.sum_rest.ToString("#,###,###,###,##0.00"), strSumm))
            End If

        Next
        Return list
    End Function

    ''' <summary>
    ''' For each queue/part, finds records that share a NumberLine, skipping records whose
    ''' NumberLine is -1. Records in the same claim group may share a number. The name argument is
    ''' appended after the number label in each message.
    ''' </summary>
    Private Function Check_NumberLine(ByVal list As IEnumerable(Of RegistryRecord), Optional ByVal name As String = "") As ArrayList
        Dim listTemp2 As IEnumerable(Of RegistryRecord)

        Dim listCoincidence As New ArrayList
        For Each row As RegistryQueue In listQueue
            Dim _queue As Long = row.Queue
            Dim _part As Long = row.Part
            listTemp2 = list.Where(Function(r) r.NumberLine <> -1 AndAlso r.Queue = _queue AndAlso r.Part = _part).OrderBy(Function(r) r.NumberLine)
            For Each r As RegistryRecord In listTemp2
                Dim numberLine As Long = r.NumberLine
                Dim id = r.Id
                Dim r1 As IEnumerable(Of RegistryRecord)
                ' A grouped record counts matches only among itself and records outside its group.
                ' Example: A and B in group G plus ungrouped C, all numbered 5. For A the matches
                ' are A and C, so A is flagged; C matches all three. Without C, A and B each match
                ' only themselves and pass.
                If r.ClaimGroupId <> System.Guid.Empty Then
                    Dim claimGroupId As Guid = r.ClaimGroupId
                    r1 = listTemp2.Where(Function(r0) r0.ClaimGroupId <> claimGroupId OrElse r0.Id = id).Where(Function(r0) r0.NumberLine = numberLine)
                Else
                    r1 = listTemp2.Where(Function(r0) r0.NumberLine = numberLine)
                End If

                ' A count above one means another record shares the number. Each member of a clash
                ' is reported separately.
                If r1.Count() > 1 Then
                    ' For a Guid, Nothing is Guid.Empty, so both tests reject only the empty Id.
                    ' Such records get a message saying the number is set when the registry is
                    ' generated.
                    If r.Id <> Nothing AndAlso r.Id <> Guid.Empty Then
                        listCoincidence.Add(String.Format(" -  '{0}' {1} номер{2} (№п/п): {3}", r.QueueString, r.Name, name, r.NumberLine))
                    Else
                        listCoincidence.Add(String.Format(" -  '{0}' {1} номер исключения (№п/п): {2} (проставляется при генерации реестра)", r.QueueString, r.Name, r.NumberLine))
                    End If
                End If
            Next
        Next

        Return listCoincidence
    End Function

    ''' <summary>
    ''' Flags records whose DateIn is later than that of the record their NextID points to. The
    ''' lookup rescans the whole sequence for each record, re-running any deferred projection, so
    ''' the cost grows with the square of the count.
    ''' </summary>
    Private Function Check_Date(ByVal list As IEnumerable(Of RegistryRecord), Optional ByVal name As String = "") As ArrayList
        Dim listWrongDate = New ArrayList()
        For Each r As RegistryRecord In list
            ' Comparing a Guid with Nothing compares it with Guid.Empty, so records without a next
            ' link are skipped.
            If r.NextID <> Nothing Then
                Dim prevDate = r.DateIn, idNext = r.NextID
                ' A NextID that matches no record finds nothing, and nothing is reported.
                If list.Where(Function(a) a.Id = idNext AndAlso prevDate > a.DateIn).Count() > 0 Then
                    listWrongDate.Add(r)
                End If
            End If
        Next

        Dim listTempSt = New ArrayList()
        For Each r As RegistryRecord In listWrongDate
            listTempSt.Add(String.Format(" -  '{0}' {1} номер{2} (№п/п): {3} дата внесения: {4}", r.QueueString, r.Name, name, r.NumberLine, r.DateIn.ToShortDateString()))
        Next
        Return listTempSt
    End Function

    ''' <summary>
    ''' For each queue/part, lists gaps in the NumberLine values, ignoring -1. With IsProc False,
    ''' the parts that IsQueuePercent marks are skipped. Repeated numbers do not create gaps.
    ''' </summary>
    Private Function Check_NumberEmpty(ByVal list As IEnumerable(Of RegistryRecord), Optional ByVal IsProc As Boolean = True) As ArrayList
        Dim arr = New ArrayList()
        Dim listTempProc As IEnumerable(Of RegistryRecord)
        For Each row As RegistryQueue In listQueue
            Dim queue As Long = row.Queue, part As Long = row.Part
            If IsProc OrElse Not CreditorClaimBO.IsQueuePercent(queue, part) Then
                listTempProc = list.Where(Function(r) r.NumberLine <> -1 AndAlso r.Queue = queue AndAlso r.Part = part).OrderBy(Function(r) r.NumberLine)
                Dim listNumber = listTempProc.Select(Function(r) r.NumberLine)
                Dim listNumberEmpty = GetNumberEmpty(listNumber)
                If listNumberEmpty.Count > 0 Then
                    Dim st As String = CType(listNumberEmpty.ToArray(GetType(String)), String()).Aggregate(Function(first, second) first + ", " + second)
                    arr.Add(String.Format(" - '{0}' пропущенные номера: {1}", row.Name, st))
                End If
            End If
        Next
        Return arr
    End Function

    ''' <summary>
    ''' Each queue is checked once for all its parts together, and only Number values above zero
    ''' enter the gap search.
    ''' </summary>
    Private Function Check_NumberEmpty2(ByVal list As IEnumerable(Of RegistryRecord), Optional ByVal IsProc As Boolean = True) As ArrayList
        Dim arr = New ArrayList()
        For Each row As Byte In listQueue.Select(Function(r) r.Queue).Distinct()
            Dim queue As Byte = row
            Dim _list = list.Where(Function(r) r.Number > 0 AndAlso r.Queue = queue).OrderBy(Function(r) r.Number).Select(Function(r) r.Number)
            Dim listNumberEmpty = GetNumberEmpty(_list)
            If listNumberEmpty.Count > 0 Then
                Dim st As String = CType(listNumberEmpty.ToArray(GetType(String)), String()).Aggregate(Function(first, second) first + ", " + second)
                arr.Add(String.Format(" - '{0}' пропущенные номера: {1}", StringUtils.CreditorQueueName2(queue, 0, _IsBuilder, Domain.Declension.Padezh.Undefined), st))
            End If
        Next
        Return arr
    End Function

    ''' <summary>
    ''' Sorts a copy of the numbers and walks them with nPrev as the next expected number, starting
    ''' at 1. A number equal to nPrev is in place. A number one above nPrev means only nPrev is
    ''' missing. Anything higher yields the range from nPrev to n-1. After each number, nPrev moves
    ''' to n+1, so a repeated number is ignored. Empty input gives an empty list.
    ''' </summary>
    Private Function GetNumberEmpty(ByVal list As IEnumerable(Of Long)) As ArrayList
        Dim list2 As List(Of Long) = list.ToList()
        list2.Sort()
        Dim listTempNumEmpty As New ArrayList
        If list.Count() > 0 Then
            Dim nPrev As Long = 1
            For Each n As Long In list2
                If nPrev + 1 = n Then
                    listTempNumEmpty.Add(nPrev.ToString())
                ElseIf nPrev + 1 < n Then
                    listTempNumEmpty.Add(String.Format("{0}-{1}", nPrev, n - 1))
                End If
                nPrev = n + 1
            Next
        End If

        Return listTempNumEmpty
    End Function

    ''' <summary>
    ''' Pairs each record with the record its PrevID names and reports when the earlier record has
    ''' the higher NumberLine; both must be numbered. The message shows the earlier number first.
    ''' Example: a record numbered 5 whose previous record is numbered 7 gives "7 … 5". The
    ''' self-join makes the cost quadratic.
    ''' </summary>
    Private Function Check_NumberSort(ByVal list As IEnumerable(Of RegistryRecord), Optional ByVal name As String = "") As IEnumerable(Of String)
        Return list.SelectMany(Function(c1) list, Function(c1, c2) New With {.c1 = c1, .c2 = c2}).Where(Function(a) a.c1.PrevID <> System.Guid.Empty AndAlso a.c1.NumberLine <> -1 AndAlso a.c2.NumberLine <> -1 AndAlso a.c1.PrevID = a.c2.Id AndAlso a.c1.NumberLine < a.c2.NumberLine).Select(Function(a) String.Format(" -  '{0}' {1} номер{2} (№п/п): {3} номер архивной записи выше чем номер следующей записи {4}", a.c1.QueueString, a.c1.Name, name, GetValue(a.c2.NumberLine), GetValue(a.c1.NumberLine)))
    End Function

    ''' <summary>
    ''' Reports root records that are not archive claims, have Status 0 and carry a non-blank Note.
    ''' In Visual Basic a String compared with Nothing equals the empty string, so Note &lt;&gt;
    ''' Nothing is False for both null and empty notes, and Trim is never called on null.
    ''' </summary>
    Private Function Check_RootNoteEmpty(ByVal list As IEnumerable(Of RegistryRecord), Optional ByVal name As String = "") As IEnumerable(Of String)
        Return list.Where(Function(r) r.RootID = r.Id AndAlso Not r.IsArchiveClaim AndAlso r.Status = 0 AndAlso r.Note <> Nothing AndAlso r.Note.Trim().Length > 0).Select(Function(r) String.Format(" - '{0}' {1} номер{2} (№п/п) {3}", r.QueueString, r.Name, name, GetValue(r.NumberLine)))
    End Function

    ''' <summary>
    ''' Reports non-root records whose Note is null, empty or whitespace. The Nothing comparison
    ''' short-circuits before Trim when the note is null.
    ''' </summary>
    Private Function Check_ArchivNoteEmpty(ByVal list As IEnumerable(Of RegistryRecord), Optional ByVal name As String = "") As IEnumerable(Of String)
        Return list.Where(Function(r) r.RootID <> r.Id AndAlso (r.Note = Nothing OrElse r.Note.Trim().Length = 0)).Select(Function(r) String.Format(" - '{0}' {1} номер{2} (№п/п) {3}", r.QueueString, r.Name, name, GetValue(r.NumberLine)))
    End Function

    ''' <summary>
    ''' Negative numbers print as an empty string, including -1, which the checks treat as having no
    ''' number.
    ''' </summary>
    Private Function GetValue(ByVal num As Long) As String
        Return IIf(num < 0, "", num.ToString())
    End Function


    ''' <summary>
    ''' Within each queue/part, sorts records with a positive NumberLine and a DateIn above
    ''' DateTime.MinValue by number. It reports each record dated later than the next record in
    ''' number order; e.g. #1 on day 10 and #2 on day 5 reports #1 and names #2. Unlike Check_Date,
    ''' it ignores chains and compares neighbours across the whole part. Calling IndexOf per record
    ''' makes it quadratic.
    ''' </summary>
    Private Function Check_NumberAndDate(ByVal list As IEnumerable(Of RegistryRecord)) As IEnumerable(Of String)
        Dim listwrongdate = New List(Of String)()
        For Each row As RegistryQueue In listQueue
            Dim queue As Long = row.Queue, part As Long = row.Part
            Dim _listTemp As IList(Of RegistryRecord) = list.Where(Function(r) r.Queue = queue AndAlso r.Part = part AndAlso r.NumberLine > 0 AndAlso r.DateIn > DateTime.MinValue).OrderBy(Function(r) r.NumberLine).ToList()

            listwrongdate.AddRange(_listTemp.Where(Function(r) _listTemp.IndexOf(r) + 1 < _listTemp.Count AndAlso r.DateIn > _listTemp(_listTemp.IndexOf(r) + 1).DateIn).Select(Function(r) String.Format(" - '{0}' дата записи '{1} №п/п {2}' больше чем дата следующей записи: '{3} №п/п {4}'", r.QueueString, r.Name, r.NumberLine, _listTemp(_listTemp.IndexOf(r) + 1).Name, _listTemp(_listTemp.IndexOf(r) + 1).NumberLine)))
        Next
        Return listwrongdate
    End Function

    ''' <summary>
    ''' Returns the first claim row with the given claim_id, or Nothing when no such row was loaded.
    ''' Callers read its fields directly.
    ''' </summary>
    Private Function GetClaimById(ByVal id As Guid) As CreditorRegistryDS.CreditorClaimRow
        Return listClaims.Where(Function(claim) claim.claim_id = id).[Select](Function(claim) claim).ElementAtOrDefault(0)
    End Function

    Private Function GetHistById(ByVal id As Guid) As CreditorRegistryDS.CreditorClaimHistoryRow
        Return listHist.Where(Function(hist) hist.hist_id = id).[Select](Function(hist) hist).ElementAtOrDefault(0)
    End Function

    ''' <summary>
    ''' Writes a section only when it has lines, followed by a blank line, and marks the current
    ''' section as having findings.
    ''' </summary>
    Private Sub Print(ByVal title As String, ByVal list As IList)
        If list.Count > 0 Then
            _LogReport.WriteLogText(title)
            _LogReport.WriteLogText(list)
            _LogReport.WriteLogText("")
            isErrors = True
        End If
    End Sub

    ''' <summary>
    ''' Always writes the title and a blank line and sets isErrors. The gap report uses it as a
    ''' one-line finding, and each section uses it for its closing no-errors line.
    ''' </summary>
    Private Sub Print(ByVal title As String)
        _LogReport.WriteLogText(title)

        _LogReport.WriteLogText("")
        isErrors = True
    End Sub
End Class
