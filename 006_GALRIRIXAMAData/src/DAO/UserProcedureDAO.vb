' Builds the SQL commands for UserProcedure, which links users to manager procedures by manproc_id
' and user_id, mapped to the "UserProcedure" table. Reads join procedure details from
' ManagerProcedure, Manager, Deptor and ProcedureList to a user's assignment rows; insert and
' delete work on one pair given by @manproc_id and @user_id.
Namespace DAO
    Public Class UserProcedureDAO
        Inherits BaseDAO

#Region "Инициализатор класса"

        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)

            'Это вызов является обязательным для конструктора.
            InitializeComponent()

        End Sub

        Private Sub InitializeComponent()
            'OleDBDA
            oleDBDA.TableMappings.Add("Table", "UserProcedure")

            'SelectAllCommand
            SelectAllCommand = CreateDbCommand(SelectAllUserProcedure)

            'SelectAllProcedureByUser
            SelectAllProcedureByUser = CreateDbCommand(AllProcedureByUserSelect)

            SelectUnrelatedProcedureByUser = CreateDbCommand("SELECT mpfull.*, up.user_id, up.user_id IS NOT NULL as isassign FROM (SELECT mp.manproc_id, mp.manager_id, mp.deptor_id, mp.procedure_id, p.shortname as p_shortname, d.name as d_name, m.firstname as m_firstname, m.lastname as m_lastname, m.middlename as m_middlename, mp.closed as m_closed FROM ManagerProcedure as mp, Manager m, Deptor d, ProcedureList p WHERE mp.manager_id=m.manager_id AND mp.deptor_id=d.deptor_id AND mp.procedure_id=p.procedure_id) as mpfull LEFT JOIN (SELECT * FROM UserProcedure WHERE user_id=@user_id) as up ON mpfull.manproc_id=up.manproc_id WHERE up.user_id IS NULL")

            SelectRelatedProcedureByUser = CreateDbCommand("SELECT mpfull.*, up.user_id, up.user_id IS NOT NULL as isassign FROM (SELECT mp.manproc_id, mp.manager_id, mp.deptor_id, mp.procedure_id, p.shortname as p_shortname, d.name as d_name, m.firstname as m_firstname, m.lastname as m_lastname, m.middlename as m_middlename, mp.closed as m_closed FROM ManagerProcedure as mp, Manager m, Deptor d, ProcedureList p WHERE mp.manager_id=m.manager_id AND mp.deptor_id=d.deptor_id AND mp.procedure_id=p.procedure_id) as mpfull LEFT JOIN (SELECT * FROM UserProcedure WHERE user_id=@user_id) as up ON mpfull.manproc_id=up.manproc_id WHERE NOT up.user_id IS NULL")

            ' oleDBComInsert
            InsertCommand = CreateDbCommand("INSERT INTO UserProcedure(manproc_id, user_id) VALUES (@manproc_id, @user_id)")

            DeleteCommand = CreateDbCommand("DELETE FROM UserProcedure WHERE manproc_id=@manproc_id AND user_id=@user_id")

            'Parent Tables --- 
            SelectAllProcedures = CreateDbCommand(ManagerProcedureSubSelect)

            SelectUserProcedureCount = CreateDbCommand("SELECT COUNT(*) FROM UserProcedure WHERE user_id=@user_id AND manproc_id=@manproc_id")

            SelectRelatedUserByProcedure = CreateDbCommand("SELECT UP.*, UL.fullname as u_name, UL.login as u_login, UL.accesslevel as u_accesslevel FROM UserProcedure AS UP, UserList AS UL WHERE up.manproc_id=@manproc_id And up.user_id=ul.user_id")

        End Sub

#End Region

#Region "Поля объекта"

        ''' <summary>
        ''' Comma joins with WHERE act as inner joins, so a procedure missing its manager, debtor or
        ''' type row is left out; this text is copied literally into the related and unrelated
        ''' queries, so edits here do not reach them.
        ''' </summary>
        Private Const ManagerProcedureSubSelect As String = "SELECT mp.manproc_id, mp.manager_id, mp.deptor_id, mp.procedure_id, p.shortname as p_shortname, d.name as d_name, m.firstname as m_firstname, m.lastname as m_lastname, m.middlename as m_middlename, mp.closed as m_closed FROM ManagerProcedure as mp, Manager m, Deptor d, ProcedureList p WHERE mp.manager_id=m.manager_id AND mp.deptor_id=d.deptor_id AND mp.procedure_id=p.procedure_id"

        Private Const UserListSubSelect As String = "SELECT * FROM UserProcedure WHERE user_id=@user_id"

        Private Const AllProcedureByUserSelect As String = "SELECT mpfull.*, up.user_id, up.user_id IS NOT NULL as isassign FROM (SELECT mp.manproc_id, mp.manager_id, mp.deptor_id, mp.procedure_id, p.shortname as p_shortname, d.name as d_name, m.firstname as m_firstname, m.lastname as m_lastname, m.middlename as m_middlename, mp.closed as m_closed FROM ManagerProcedure as mp, Manager m, Deptor d, ProcedureList p WHERE mp.manager_id=m.manager_id AND mp.deptor_id=d.deptor_id AND mp.procedure_id=p.procedure_id) as mpfull LEFT JOIN (SELECT * FROM UserProcedure WHERE user_id=@user_id) as up ON mpfull.manproc_id=up.manproc_id"

        ''' <summary>
        ''' Inner join on manproc_id gives one row per assignment, that is, per user and procedure
        ''' pair.
        ''' </summary>
        Private Const SelectAllUserProcedure As String = "SELECT mpfull.*, up.user_id, up.user_id IS NOT NULL as isassign FROM (SELECT mp.manproc_id, mp.manager_id, mp.deptor_id, mp.procedure_id, p.shortname as p_shortname, d.name as d_name, m.firstname as m_firstname, m.lastname as m_lastname, m.middlename as m_middlename, mp.closed as m_closed FROM ManagerProcedure as mp, Manager m, Deptor d, ProcedureList p WHERE mp.manager_id=m.manager_id AND mp.deptor_id=d.deptor_id AND mp.procedure_id=p.procedure_id) as mpfull, UserProcedure as up WHERE mpfull.manproc_id=up.manproc_id"

#End Region

#Region "Методы объекта"

        Public WithEvents SelectAllProcedureByUser As IDbCommand

        Public WithEvents SelectUnrelatedProcedureByUser As IDbCommand

        Public WithEvents SelectRelatedProcedureByUser As IDbCommand

        Public WithEvents SelectAllProcedures As IDbCommand

        ''' <summary>
        ''' Counts rows for one user and procedure pair; 0 means not assigned.
        ''' </summary>
        Public WithEvents SelectUserProcedureCount As IDbCommand

        Public WithEvents SelectUserProcedureByProcIdCount As IDbCommand

        Public WithEvents SelectRelatedUserByProcedure As IDbCommand

#End Region 'Методы объекта

#Region "Приватные переменные класса"
#End Region 'Приватные переменные класса

    End Class

End Namespace
