' Lists manager procedures with debtor details and procedure type name, mapped to the
' "ViewManagerProcedureList" table.
Namespace DAO
    Public Class ViewManagerProcedureListDAO
        Inherits BaseDAO

#Region "Инициализатор класса"

        Public Sub New(ByVal conn As IDbConnection)
            MyBase.New(conn)

            'Это вызов является обязательным для конструктора.
            InitializeComponent()

        End Sub

#End Region

#Region "Поля объекта"

        ''' <summary>
        ''' procedure_start comes from proc_start_resolute when set, else from procedure_start.
        ''' </summary>
        Friend selectManagerProcedureList As IDbCommand

#End Region

#Region "Методы объекта"

        Public Sub InitializeComponent()
            'oleDBDA
            oleDBDA.TableMappings.Add("Table", "ViewManagerProcedureList")

            selectManagerProcedureList = CreateDbCommand("SELECT MP.manproc_id, MP.deptor_id, MP.procedure_id, D.fullname AS d_name, D.name as d_shortname, D.inn, D.ogrn, D.snils, D.region1, MP.closed, P.shortname as procedure_type_name, MP.manager_id, iif(MP.proc_start_resolute is null, MP.procedure_start, MP.proc_start_resolute) as procedure_start, MP.procedure_continue, MP.procedure_finish, MP.verdict_def_id, MP.contact_id, D.last_name as d_lastname, D.first_name as d_firstname, D.middle_name as d_middlename FROM (ManagerProcedure MP INNER JOIN Deptor D ON D.deptor_id = MP.deptor_id) INNER JOIN ProcedureList P ON P.procedure_id = MP.procedure_id")

        End Sub
#End Region


    End Class
End Namespace
