' Builds the SQL commands a data adapter uses to read and write UserList rows, mapped to the
' "User" table, all created once in the constructor.
Namespace DAO
    Public Class UserDAO
        Inherits BaseDAO

#Region "Инициализатор класса"

        ''' <summary>
        ''' Insert and update use positional ? markers, so parameters must stay in column order: 17
        ''' for insert, and for update 16 SET values, then user_id for the WHERE.
        ''' </summary>
        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)

            'Это вызов является обязательным для конструктора.
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' Brackets for Access and double quotes otherwise, so the name is read as a column in the
        ''' insert and update text.
        ''' </summary>
        Private Function PositionFieldName() As String
            Return IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[position]", """position""")
        End Function

        Private Function PasswordFieldName() As String
            Return IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[password]", """password""")
        End Function

        'Initializer класса
        Private Sub InitializeComponent()
            'oleDBDA
            oleDBDA.TableMappings.Add("Table", "User")

            'SelectCommand
            SelectCommand = CreateDbCommand("SELECT * FROM UserList WHERE user_id = @user_id")

            'SelectAllCommand
            SelectAllCommand = CreateDbCommand("SELECT * FROM UserList")

            'selectByManagerIDCommand
            selectByManagerIDCommand = CreateDbCommand("SELECT * FROM UserList WHERE manager_id = @manager_id")

            'selectByNullManagerIDCommand
            selectByNullManagerIDCommand = CreateDbCommand("SELECT * FROM UserList WHERE manager_id IS NULL")

            'selectByNotNullManagerIDCommand
            selectByNotNullManagerIDCommand = CreateDbCommand("SELECT * FROM UserList WHERE Not manager_id IS NULL")

            'updateDataExchangeFinish
            updateDataExchangeFinish = CreateDbCommand("UPDATE UserList SET data_exchange_finish = @data_exchange_finish WHERE user_id = @user_id")

            'setOpenCreateFormClaimCurCommand
            setOpenCreateFormClaimCurCommand = CreateDbCommand("UPDATE UserList SET open_create_form_claim_cur=@open_create_form_claim_cur WHERE user_id=@user_id")

            'InsertCommand
            InsertCommand = CreateDbCommand("INSERT INTO UserList (user_id, accesslevel, login, " & PasswordFieldName() & ", manager_id, fullname, " & PositionFieldName() & ", open_create_form_claim_cur, scheduller_options, club_au_login, club_au_password, club_au_is_opened, club_au_auto_login, account_summary_settings, data_exchange_settings, data_exchange_finish, settings_auto_exclude_living_wage) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?) ")

            InsertCommand.AddParameterWithoutValue("user_id", DbType.Guid, 0, "user_id")
            InsertCommand.AddParameterWithoutValue("accesslevel", DbType.Int16, 0, ParameterDirection.Input, False, CByte(5), CByte(0), "accesslevel", DataRowVersion.Current)
            InsertCommand.AddParameterWithoutValue("login", DbType.String, 25, "login")
            InsertCommand.AddParameterWithoutValue("password", DbType.String, 50, "password")
            InsertCommand.AddParameterWithoutValue("Original_manager_id", DbType.Guid, 0, "manager_id")

            InsertCommand.AddParameterWithoutValue("fullname", DbType.String, 100, "fullname")
            InsertCommand.AddParameterWithoutValue("position", DbType.String, 100, "position")
            InsertCommand.AddParameterWithoutValue("open_create_form_claim_cur", DbType.Boolean, 0, "open_create_form_claim_cur")
            InsertCommand.AddParameterWithoutValue("scheduller_options", DbType.String, 0, "scheduller_options")
            InsertCommand.AddParameterWithoutValue("club_au_login", DbType.String, 50, "club_au_login")
            InsertCommand.AddParameterWithoutValue("club_au_password", DbType.String, 0, "club_au_password")
            InsertCommand.AddParameterWithoutValue("club_au_is_opened", DbType.Boolean, 0, "club_au_is_opened")
            InsertCommand.AddParameterWithoutValue("club_au_auto_login", DbType.Boolean, 0, "club_au_auto_login")
            InsertCommand.AddParameterWithoutValue("account_summary_settings", DbType.String, 0, "account_summary_settings")
            InsertCommand.AddParameterWithoutValue("data_exchange_settings", DbType.String, 0, "data_exchange_settings")
            InsertCommand.AddParameterWithoutValue("data_exchange_finish", DbType.DateTime, 0, "data_exchange_finish")
            InsertCommand.AddParameterWithoutValue("settings_auto_exclude_living_wage", DbType.Int16, 0, ParameterDirection.Input, False, CByte(2), CByte(0), "settings_auto_exclude_living_wage", DataRowVersion.Current)

            'UpdateCommand
            UpdateCommand = CreateDbCommand("UPDATE UserList SET accesslevel = ?, login = ?, " & PasswordFieldName() & " = ?, manager_id = ?, fullname = ?, " & PositionFieldName() & " = ?, open_create_form_claim_cur = ?, scheduller_options = ?, club_au_login = ?, club_au_password = ?, club_au_is_opened = ?, club_au_auto_login = ?, account_summary_settings = ?, data_exchange_settings = ?, data_exchange_finish = ?, settings_auto_exclude_living_wage = ? WHERE (user_id = ?)")

            UpdateCommand.AddParameterWithoutValue("accesslevel", DbType.Int16, 0, ParameterDirection.Input, False, CByte(5), CByte(0), "accesslevel", DataRowVersion.Current)
            UpdateCommand.AddParameterWithoutValue("login", DbType.String, 25, "login")
            UpdateCommand.AddParameterWithoutValue("password", DbType.String, 50, "password")
            UpdateCommand.AddParameterWithoutValue("Original_manager_id", DbType.Guid, 0, "manager_id")
            UpdateCommand.AddParameterWithoutValue("fullname", DbType.String, 100, "fullname")
            UpdateCommand.AddParameterWithoutValue("position", DbType.String, 100, "position")
            UpdateCommand.AddParameterWithoutValue("open_create_form_claim_cur", DbType.Boolean, 0, "open_create_form_claim_cur")
            UpdateCommand.AddParameterWithoutValue("scheduller_options", DbType.String, 0, "scheduller_options")
            UpdateCommand.AddParameterWithoutValue("club_au_login", DbType.String, 50, "club_au_login")
            UpdateCommand.AddParameterWithoutValue("club_au_password", DbType.String, 0, "club_au_password")
            UpdateCommand.AddParameterWithoutValue("club_au_is_opened", DbType.Boolean, 0, "club_au_is_opened")
            UpdateCommand.AddParameterWithoutValue("club_au_auto_login", DbType.Boolean, 0, "club_au_auto_login")
            UpdateCommand.AddParameterWithoutValue("account_summary_settings", DbType.String, 0, "account_summary_settings")
            UpdateCommand.AddParameterWithoutValue("data_exchange_settings", DbType.String, 0, "data_exchange_settings")
            UpdateCommand.AddParameterWithoutValue("data_exchange_finish", DbType.DateTime, 0, "data_exchange_finish")
            UpdateCommand.AddParameterWithoutValue("settings_auto_exclude_living_wage", DbType.Int16, 0, ParameterDirection.Input, True, CByte(2), CByte(0), "settings_auto_exclude_living_wage", DataRowVersion.Current)
            UpdateCommand.AddParameterWithoutValue("Original_user_id", DbType.Guid, 0, "user_id")

            DeleteCommand = CreateDbCommand("DELETE FROM UserList WHERE user_id = ?")

            If GALRIRIX.AMA.Common.Common.g_IsProPlus Then
                selectByLoginCommand = CreateDbCommand("SELECT * FROM UserList WHERE login = @login AND manager_id IS NULL")
            Else
                selectByLoginCommand = CreateDbCommand("SELECT * FROM UserList WHERE login = @login AND NOT manager_id IS NULL")
            End If

            'updateSchedulerOptions
            updateSchedulerOptions = CreateDbCommand("UPDATE UserList SET scheduller_options=@scheduller_options WHERE user_id=@user_id")

            updateDataExchangeOptions = CreateDbCommand("UPDATE UserList SET data_exchange_settings = @data_exchange_settings WHERE user_id=@user_id")

        End Sub

#End Region

#Region "Приватные переменные класса"
#End Region

#Region "Поля объекта"

#End Region

#Region "Методы объекта"

        Public WithEvents selectByManagerIDCommand As IDbCommand

        ''' <summary>
        ''' With g_IsProPlus set, login matches only users without a manager_id, otherwise only
        ''' users with one; the flag is read at construction.
        ''' </summary>
        Public WithEvents selectByLoginCommand As IDbCommand

        Public WithEvents selectByNullManagerIDCommand As IDbCommand

        Public WithEvents selectByNotNullManagerIDCommand As IDbCommand

        Public WithEvents selectCheckAuthor As IDbCommand

        Public WithEvents updateAuthor As IDbCommand

        Public WithEvents updateSchedulerOptions As IDbCommand

        Public WithEvents updateDataExchangeOptions As IDbCommand

        Public WithEvents updateDataExchangeFinish As IDbCommand

        Public WithEvents setOpenCreateFormClaimCurCommand As IDbCommand

#End Region 'Методы объекта

#Region "Приватные переменные класса"
#End Region 'Приватные переменные класса

#Region "Поля объекта"

#End Region 'Поля объекта

#Region "Методы объекта"

#End Region 'Методы объекта

    End Class

End Namespace
