' Builds read-only queries that join a manager procedure with its action status rows, its manager,
' procedure and Deptor, and the actions of its procedure. Each result is one flat row per action,
' with columns prefixed m_, d_, p_ and a_. One command filters by manager, procedure and deptor,
' and one has no filter. A third adds each action's documents and their visible groups, giving one
' row per action, document and group. The Map and Query constants hold the same column lists and
' FROM/WHERE clauses as separate strings.
Imports System.Data.OleDb

Namespace DAO
Public Class ViewDocumentsDAO
    Inherits BaseDAO
    
    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

#Region " Component Designer generated code "

    'Required by the Component Designer
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "viewDocuments")})
        '
        'sqlSelectByProcedure
        '
        Me.SelectByProcedure = Me.CreateDbCommand("SELECT  MP.closed, M.manager_id, D.deptor_id, P.procedure_id, A.action_id, " & _
       " M.lastname AS m_lastname, M.firstname AS m_firstname, M.middlename AS m_middlename, " & _
       " D.name AS d_name, " & _
       " P.name AS p_name, P.shortname AS p_shortname, " & _
       " A.name AS a_name, A.description AS a_description, A.priority AS a_priority, " & _
       " A.deadline AS a_deadline, " & _
       " S.done_action AS a_done, " & _
       " A.custom AS a_custom, " & _
       " A.manproc_id AS a_manproc_id, " & _
       " A.deadline_desc AS a_deadline_desc, " & _
       " S.done_date AS a_done_date, " & _
       " S.planned_date AS a_planned_date, " & _
       " S.deadline_modified AS a_deadline_modified, " & _
       " S.is_hided AS a_is_hided, " & _
       " S.document_body AS a_document_body, " & _
       " A.skip_days AS a_skip_days, " & _
       " A.skip_months AS a_skip_months, " & _
       " A.from_date AS a_from_date, " & _
       " A.preposition_of_time AS a_preposition_of_time, " & _
       " A.work_days AS a_work_days, " & _
       " MP.manproc_id AS manproc_id " & _
       ", DD.name AS dd_document_name, DD.document_id AS dd_document_id, DD.custom as dd_document_custom, " & _
       " G.name AS g_groupname, G.documentgroup_id AS g_documentgroup_id " & _
       "FROM ((((((((((ManagerProcedure AS MP INNER JOIN ActionStatus AS S ON " & _
       "           MP.manproc_id = S.manproc_id)) INNER JOIN Manager AS M ON MP.manager_id=M.manager_id) " & _
       "       INNER JOIN ProcedureList AS P ON MP.procedure_id=P.procedure_id) " & _
       "       INNER JOIN Deptor AS D ON MP.deptor_id=D.deptor_id) " & _
       "       INNER JOIN ActionList AS A ON A.procedure_id=P.procedure_id) " & _
       "       INNER JOIN ActionDocument AS AD ON A.action_id=AD.action_id) " & _
       "       INNER JOIN Document AS DD ON DD.document_id=AD.document_id) " & _
       "       INNER JOIN DocumentGroupValues AS DG ON DD.document_id=DG.document_id) " & _
       "       INNER JOIN DocumentGroup AS G ON G.documentgroup_id=DG.documentgroup_id) " & _
       "WHERE (S.action_id = A.action_id) AND " & _
       "      (A.manproc_id IS NULL OR A.manproc_id = MP.manproc_id) AND " & _
       "     (G.visible = true) AND " & _
       " MP.manager_id=@manager_id AND " & _
       "      MP.procedure_id=@procedure_id AND " & _
       "      MP.deptor_id = @deptor_id " & _
       "ORDER BY A.priority, MP.manproc_id")

        '
        'sqlSelectAction
        '
        Me.SelectActions = Me.CreateDbCommand("SELECT  MP.closed, M.manager_id, D.deptor_id, P.procedure_id, A.action_id, " & _
        " M.lastname AS m_lastname, M.firstname AS m_firstname, M.middlename AS m_middlename, " & _
        " D.name AS d_name, " & _
        " P.name AS p_name, P.shortname AS p_shortname, " & _
        " A.name AS a_name, A.description AS a_description, A.priority AS a_priority, " & _
        " A.deadline AS a_deadline, " & _
        " S.done_action AS a_done, " & _
        " A.custom AS a_custom, " & _
        " A.manproc_id AS a_manproc_id, " & _
        " A.deadline_desc AS a_deadline_desc, " & _
        " S.done_date AS a_done_date, " & _
        " S.planned_date AS a_planned_date, " & _
        " S.deadline_modified AS a_deadline_modified, " & _
        " S.is_hided AS a_is_hided, " & _
        " S.document_body AS a_document_body, " & _
        " A.skip_days AS a_skip_days, " & _
        " A.skip_months AS a_skip_months, " & _
        " A.from_date AS a_from_date, " & _
        " A.preposition_of_time AS a_preposition_of_time, " & _
        " A.work_days AS a_work_days, " & _
        " MP.manproc_id AS manproc_id " & _
        "FROM ((((((ManagerProcedure AS MP INNER JOIN ActionStatus AS S ON " & _
        "           MP.manproc_id = S.manproc_id)) INNER JOIN Manager AS M ON MP.manager_id=M.manager_id) " & _
        "       INNER JOIN ProcedureList AS P ON MP.procedure_id=P.procedure_id) " & _
        "       INNER JOIN Deptor AS D ON MP.deptor_id=D.deptor_id) " & _
        "       INNER JOIN ActionList AS A ON A.procedure_id=P.procedure_id) " & _
        "WHERE (S.action_id = A.action_id) AND " & _
        "      (A.manproc_id IS NULL OR A.manproc_id = MP.manproc_id) AND " & _
        " MP.manager_id=@manager_id AND " & _
        "      MP.procedure_id=@procedure_id AND " & _
        "      MP.deptor_id = @deptor_id " & _
        "ORDER BY A.priority, MP.manproc_id")

        '
        'sqlSelectAllAction
        '
        Me.SelectAllActions = Me.CreateDbCommand("SELECT  MP.closed, M.manager_id, D.deptor_id, P.procedure_id, A.action_id, " & _
       " M.lastname AS m_lastname, M.firstname AS m_firstname, M.middlename AS m_middlename, " & _
       " D.name AS d_name, " & _
       " P.name AS p_name, P.shortname AS p_shortname, " & _
       " A.name AS a_name, A.description AS a_description, A.priority AS a_priority, " & _
       " A.deadline AS a_deadline, " & _
       " S.done_action AS a_done, " & _
       " A.custom AS a_custom, " & _
       " A.manproc_id AS a_manproc_id, " & _
       " A.deadline_desc AS a_deadline_desc, " & _
       " S.done_date AS a_done_date, " & _
       " S.planned_date AS a_planned_date, " & _
       " S.deadline_modified AS a_deadline_modified, " & _
       " S.is_hided AS a_is_hided, " & _
       " S.document_body AS a_document_body, " & _
       " A.skip_days AS a_skip_days, " & _
       " A.skip_months AS a_skip_months, " & _
       " A.from_date AS a_from_date, " & _
       " A.preposition_of_time AS a_preposition_of_time, " & _
       " A.work_days AS a_work_days, " & _
       " MP.manproc_id AS manproc_id " & _
       "FROM ((((((ManagerProcedure AS MP INNER JOIN ActionStatus AS S ON " & _
       "           MP.manproc_id = S.manproc_id)) INNER JOIN Manager AS M ON MP.manager_id=M.manager_id) " & _
       "       INNER JOIN ProcedureList AS P ON MP.procedure_id=P.procedure_id) " & _
       "       INNER JOIN Deptor AS D ON MP.deptor_id=D.deptor_id) " & _
       "       INNER JOIN ActionList AS A ON A.procedure_id=P.procedure_id) " & _
       "WHERE (S.action_id = A.action_id) AND " & _
       "      (A.manproc_id IS NULL OR A.manproc_id = MP.manproc_id)")

    End Sub

#End Region

#Region "Helper constants"
    ''' <summary>
    ''' Column list for action rows: ids first, then manager name parts, the deptor and procedure
    ''' names, and then action fields. Fields from ActionStatus (S) also get the a_ prefix, for
    ''' example a_done and a_document_body.
    ''' </summary>
    Private Const MapActions As String = " MP.closed, M.manager_id, D.deptor_id, P.procedure_id, A.action_id, " & _
    " M.lastname AS m_lastname, M.firstname AS m_firstname, M.middlename AS m_middlename, " & _
    " D.name AS d_name, " & _
    " P.name AS p_name, P.shortname AS p_shortname, " & _
    " A.name AS a_name, A.description AS a_description, A.priority AS a_priority, " & _
    " A.deadline AS a_deadline, " & _
    " S.done_action AS a_done, " & _
    " A.custom AS a_custom, " & _
    " A.manproc_id AS a_manproc_id, " & _
    " A.deadline_desc AS a_deadline_desc, " & _
    " S.done_date AS a_done_date, " & _
    " S.planned_date AS a_planned_date, " & _
    " S.deadline_modified AS a_deadline_modified, " & _
    " S.is_hided AS a_is_hided, " & _
    " S.document_body AS a_document_body, " & _
    " A.skip_days AS a_skip_days, " & _
    " A.skip_months AS a_skip_months, " & _
    " A.from_date AS a_from_date, " & _
    " A.preposition_of_time AS a_preposition_of_time, " & _
    " A.work_days AS a_work_days, " & _
    " MP.manproc_id AS manproc_id "

    ''' <summary>
    ''' Holds the same columns as MapActions, followed by the document name, id and custom flag and
    ''' the group name and id.
    ''' </summary>
    Private Const MapDocuments As String = " MP.closed, M.manager_id, D.deptor_id, P.procedure_id, A.action_id, " & _
    " M.lastname AS m_lastname, M.firstname AS m_firstname, M.middlename AS m_middlename, " & _
    " D.name AS d_name, " & _
    " P.name AS p_name, P.shortname AS p_shortname, " & _
    " A.name AS a_name, A.description AS a_description, A.priority AS a_priority, " & _
    " A.deadline AS a_deadline, " & _
    " S.done_action AS a_done, " & _
    " A.custom AS a_custom, " & _
    " A.manproc_id AS a_manproc_id, " & _
    " A.deadline_desc AS a_deadline_desc, " & _
    " S.done_date AS a_done_date, " & _
    " S.planned_date AS a_planned_date, " & _
    " S.deadline_modified AS a_deadline_modified, " & _
    " S.is_hided AS a_is_hided, " & _
    " S.document_body AS a_document_body, " & _
    " A.skip_days AS a_skip_days, " & _
    " A.skip_months AS a_skip_months, " & _
    " A.from_date AS a_from_date, " & _
    " A.preposition_of_time AS a_preposition_of_time, " & _
    " A.work_days AS a_work_days, " & _
    " MP.manproc_id AS manproc_id " & _
    ", DD.name AS dd_document_name, DD.document_id AS dd_document_id, DD.custom as dd_document_custom, " & _
    " G.name AS g_groupname, G.documentgroup_id AS g_documentgroup_id "


    ''' <summary>
    ''' Joins each manager procedure to its status rows and to every action of its procedure. The
    ''' WHERE pairs each status with its action. An action with a null manproc_id is kept for every
    ''' manager procedure of its procedure, while an action with a manproc_id is kept only for that
    ''' one. Access requires the nested join parentheses.
    ''' </summary>
    Private Const QueryActions As String = "FROM ((((((ManagerProcedure AS MP INNER JOIN ActionStatus AS S ON " & _
    "           MP.manproc_id = S.manproc_id)) INNER JOIN Manager AS M ON MP.manager_id=M.manager_id) " & _
    "       INNER JOIN ProcedureList AS P ON MP.procedure_id=P.procedure_id) " & _
    "       INNER JOIN Deptor AS D ON MP.deptor_id=D.deptor_id) " & _
    "       INNER JOIN ActionList AS A ON A.procedure_id=P.procedure_id) " & _
    "WHERE (S.action_id = A.action_id) AND " & _
    "      (A.manproc_id IS NULL OR A.manproc_id = MP.manproc_id)"

    ''' <summary>
    ''' Extends the action join with documents and groups. The inner joins drop actions that have no
    ''' document and documents that are in no group, and G.visible = true excludes hidden groups.
    ''' </summary>
    Private Const QueryDocuments As String = "FROM ((((((((((ManagerProcedure AS MP INNER JOIN ActionStatus AS S ON " & _
    "           MP.manproc_id = S.manproc_id)) INNER JOIN Manager AS M ON MP.manager_id=M.manager_id) " & _
    "       INNER JOIN ProcedureList AS P ON MP.procedure_id=P.procedure_id) " & _
    "       INNER JOIN Deptor AS D ON MP.deptor_id=D.deptor_id) " & _
    "       INNER JOIN ActionList AS A ON A.procedure_id=P.procedure_id) " & _
    "       INNER JOIN ActionDocument AS AD ON A.action_id=AD.action_id) " & _
    "       INNER JOIN Document AS DD ON DD.document_id=AD.document_id) " & _
    "       INNER JOIN DocumentGroupValues AS DG ON DD.document_id=DG.document_id) " & _
    "       INNER JOIN DocumentGroup AS G ON G.documentgroup_id=DG.documentgroup_id) " & _
    "WHERE (S.action_id = A.action_id) AND " & _
    "      (A.manproc_id IS NULL OR A.manproc_id = MP.manproc_id) AND " & _
    "     (G.visible = true)"


#End Region
    
    Friend WithEvents SelectByProcedure As System.Data.IDbCommand
    ''' <summary>
    ''' Action rows for the same three filters and ordering, without documents.
    ''' </summary>
    Friend WithEvents SelectActions As System.Data.IDbCommand
    ''' <summary>
    ''' Uses the same join as SelectActions over all manager procedures, with no parameters and no
    ''' ORDER BY.
    ''' </summary>
    Friend WithEvents SelectAllActions As System.Data.IDbCommand
End Class
End Namespace
