' Builds read-only queries that return one row per action status of each manager procedure,
' combining manager, deptor, procedure and action columns. Every query joins the same column list
' to a shared join text and appends its own filters. The base adapter fills the viewMngProcAction
' table from them. No insert, update or delete commands are set here.
Imports GALRIRIX.AMA.Data.DAO
Namespace DAO
    Public Class ViewMngProcActionDAO
        Inherits BaseDAO
        Public WithEvents SelectByManagerIDCommand As IDbCommand
        ''' <summary>
        ''' Unlike the other filtered queries, this one also filters on action_id and has no ORDER
        ''' BY.
        ''' </summary>
        Public WithEvents SelectOneCommand As IDbCommand
        Public WithEvents SelectByUserCommand As IDbCommand
        ''' <summary>
        ''' Name-like columns get m_, d_, p_ or a_ prefixes so that equal names such as name stay
        ''' distinct in one result table. The a_ group mixes ActionList definitions with
        ''' ActionStatus values (done flag, dates, hidden flag, document body), which vary per
        ''' manager procedure.
        ''' </summary>
        Const FieldMap As String = " MP.closed, M.manager_id, D.deptor_id, P.procedure_id, A.action_id, " & _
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
                " A.work_days AS a_work_days "

        ''' <summary>
        ''' A status row must match its action. An action whose manproc_id is null is shared by all
        ''' manager procedures of its procedure, while a set one belongs to a single manager
        ''' procedure. The text ends inside WHERE, so callers append AND clauses.
        ''' </summary>
        Const BaseJoin As String = "FROM ((((((ManagerProcedure AS MP INNER JOIN ActionStatus AS S ON " & _
                                "           MP.manproc_id = S.manproc_id)) INNER JOIN Manager AS M ON MP.manager_id=M.manager_id) " & _
                                "       INNER JOIN ProcedureList AS P ON MP.procedure_id=P.procedure_id) " & _
                                "       INNER JOIN Deptor AS D ON MP.deptor_id=D.deptor_id) " & _
                                "       INNER JOIN ActionList AS A ON A.procedure_id=P.procedure_id) WHERE (S.action_id = A.action_id) AND " & _
                                "      (A.manproc_id IS NULL OR A.manproc_id = MP.manproc_id) "

        ''' <summary>
        ''' Same join plus UserProcedure, so only manager procedures linked to the filtered user
        ''' appear.
        ''' </summary>
        Const UserBaseJoin As String = "FROM (((((((ManagerProcedure AS MP INNER JOIN ActionStatus AS S ON " & _
                                "           MP.manproc_id = S.manproc_id)) INNER JOIN Manager AS M ON MP.manager_id=M.manager_id) " & _
                                "       INNER JOIN ProcedureList AS P ON MP.procedure_id=P.procedure_id) " & _
                                "       INNER JOIN Deptor AS D ON MP.deptor_id=D.deptor_id) " & _
                                "       INNER JOIN ActionList AS A ON A.procedure_id=P.procedure_id) " & _
                                "       INNER JOIN UserProcedure AS UP ON MP.manproc_id=UP.manproc_id" & _
                                ") WHERE (S.action_id = A.action_id) AND " & _
                                "      (A.manproc_id IS NULL OR A.manproc_id = MP.manproc_id) "
        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub
        Private Sub InitializeComponent()
            oleDBDA.TableMappings.Add("Table", "viewMngProcAction")
            Me.SelectCommand = CreateDbCommand("SELECT " & FieldMap & BaseJoin & " " & _
                                               "AND  MP.manager_id=@manager_id AND " & _
                                               "      MP.procedure_id=@procedure_id AND " & _
                                               "      MP.deptor_id = @deptor_id ORDER BY A.priority, MP.manproc_id")
            Me.SelectAllCommand = CreateDbCommand("SELECT " & FieldMap & BaseJoin & _
                                                  "ORDER BY A.priority, MP.manproc_id")

            SelectByManagerIDCommand = CreateDbCommand("SELECT " & FieldMap & BaseJoin & " " & _
                                                      "AND MP.manager_id = @manager_id ORDER BY A.priority, MP.manproc_id")

            SelectOneCommand = CreateDbCommand("SELECT " & FieldMap & BaseJoin & " " & _
                                               "AND MP.manager_id = @manager_id AND " & _
                                               "     MP.procedure_id = @procedure_id AND " & _
                                               "     MP.deptor_id = @deptor_id AND " & _
                                               "     A.action_id = @action_id")

            Me.SelectByUserCommand = CreateDbCommand("SELECT " & FieldMap & UserBaseJoin & " " & _
                                               "AND UP.user_id = @user_id ORDER BY A.priority, MP.manproc_id")


        End Sub
    End Class
End Namespace
