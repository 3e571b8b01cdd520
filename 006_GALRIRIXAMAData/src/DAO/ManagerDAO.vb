' Builds the commands that read, count, insert, update and delete Manager rows over the connection
' given to the base DAO. The constructor prepares the fixed commands, while each function below
' builds a new command on every call. The update command uses positional ? marks, so its
' parameters must keep the SET order, with the id for WHERE added last.
Imports System.Text
Imports AMA.DataBase
Imports AMA.Domain

Namespace DAO
Public Class ManagerDAO
    Inherits BaseDAO

    ''' <summary>
    ''' Counts managers whose first, middle and last names all match the given values.
    ''' </summary>
    Public WithEvents selectByNameCount As IDbCommand

    Public WithEvents selectByFileStorage As IDbCommand

    Public WithEvents selectByEfrsbNumber As IDbCommand
#Region " Component Designer generated code "
    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

#End Region

    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "Manager")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM Manager WHERE manager_id=@manager_id")
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM Manager")
        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO Manager (manager_id, firstname, lastname, middlename, sex, a_region, a_index, a_city, a_address, phone, celphone, fax, email, passport_series, passport_number, passport_given, passport_code, passport_date, memberof, shortsro, h_region, h_index, h_city, h_address, c_address, ensurence_number, ensurence_name, diploma_number, default_post_address, inn, snils, sro_address, sro_inn, sro_ogrn, member_no, foto_image, deptor_check_sum, deptor_info, efir_regnum, efir_login, efir_pswd, filestorage, analitics_login, analitics_pswd, arbitr_login, arbitr_pass, sro_address_json, corresp_address_json, reception_time_begin, reception_time_end, h_address_json, is_accept_data_mart, is_accept_access, is_accept_status, rsit_login, rsit_password, russian_post_login, russian_post_password, russian_post_token, insurance_json, sign_image, bank_account_properties_json, added_documents, datamart_sro_email, datamart_sro_has_access, datamart_sro_access_load_date, has_elk_skb, email_elk_skb, phone_elk_skb, rpss_api_id, rpss_api_token) VALUES (@manager_id, @firstname, @lastname, @middlename, @sex, @a_region, @a_index, @a_city, @a_address, @phone, @celphone, @fax, @email, @passport_series, @passport_number, @passport_given, @passport_code, @passport_date, @memberof, @shortsro, @h_region, @h_index, @h_city, @h_address, @c_address, @ensurence_number, @ensurence_name, @diploma_number, @default_post_address, @inn, @snils, @sro_address, @sro_inn, @sro_ogrn, @member_no, @foto_image, @deptor_check_sum, @deptor_info, @efir_regnum, @efir_login, @efir_pswd, @filestorage, @analitics_login, @analitics_pswd, @arbitr_login, @arbitr_pass, @sro_address_json, @corresp_address_json, @reception_time_begin, @reception_time_end, @h_address_json, @is_accept_data_mart, @is_accept_access, @is_accept_status, @rsit_login, @rsit_password, @russian_post_login, @russian_post_password, @russian_post_token, @insurance_json, @sign_image, @bank_account_properties_json, @added_documents,@datamart_sro_email, @datamart_sro_has_access, @datamart_sro_access_load_date, @has_elk_skb, @email_elk_skb, @phone_elk_skb, @rpss_api_id, @rpss_api_token)")

        AddParameterWithoutValue(Me.InsertCommand, "@manager_id", DbType.Guid, 0, "manager_id")
        AddParameterWithoutValue(Me.InsertCommand, "@firstname", DbType.String, 50, "firstname")
        AddParameterWithoutValue(Me.InsertCommand, "@lastname", DbType.String, 50, "lastname")
        AddParameterWithoutValue(Me.InsertCommand, "@middlename", DbType.String, 50, "middlename")
        AddParameterWithoutValue(Me.InsertCommand, "@sex", DbType.Boolean, 2, "sex")
        AddParameterWithoutValue(Me.InsertCommand, "@a_region", DbType.String, 100, "a_region")
        AddParameterWithoutValue(Me.InsertCommand, "@a_index", DbType.String, 6, "a_index")
        AddParameterWithoutValue(Me.InsertCommand, "@a_city", DbType.String, 100, "a_city")
        AddParameterWithoutValue(Me.InsertCommand, "@a_address", DbType.String, 255, "a_address")
        AddParameterWithoutValue(Me.InsertCommand, "@phone", DbType.String, 25, "phone")
        AddParameterWithoutValue(Me.InsertCommand, "@celphone", DbType.String, 25, "celphone")
        AddParameterWithoutValue(Me.InsertCommand, "@fax", DbType.String, 25, "fax")
        AddParameterWithoutValue(Me.InsertCommand, "@email", DbType.String, 50, "email")
        AddParameterWithoutValue(Me.InsertCommand, "@passport_series", DbType.String, 4, "passport_series")
        AddParameterWithoutValue(Me.InsertCommand, "@passport_number", DbType.String, 6, "passport_number")
        AddParameterWithoutValue(Me.InsertCommand, "@passport_given", DbType.String, 255, "passport_given")
        AddParameterWithoutValue(Me.InsertCommand, "@passport_code", DbType.String, 10, "passport_code")
        AddParameterWithoutValue(Me.InsertCommand, "@passport_date", DbType.DateTime, 0, "passport_date")
        AddParameterWithoutValue(Me.InsertCommand, "@memberof", DbType.String, 255, "memberof")
        AddParameterWithoutValue(Me.InsertCommand, "@shortsro", DbType.String, 255, "shortsro")
        AddParameterWithoutValue(Me.InsertCommand, "@h_region", DbType.String, 100, "h_region")
        AddParameterWithoutValue(Me.InsertCommand, "@h_index", DbType.String, 6, "h_index")
        AddParameterWithoutValue(Me.InsertCommand, "@h_city", DbType.String, 100, "h_city")
        AddParameterWithoutValue(Me.InsertCommand, "@h_address", DbType.String, 255, "h_address")
        AddParameterWithoutValue(Me.InsertCommand, "@c_address", DbType.String, 255, "c_address")
        AddParameterWithoutValue(Me.InsertCommand, "@ensurence_number", DbType.String, 1000, "ensurence_number")
        AddParameterWithoutValue(Me.InsertCommand, "@ensurence_name", DbType.String, 1000, "ensurence_name")
        AddParameterWithoutValue(Me.InsertCommand, "@diploma_number", DbType.String, 50, "diploma_number")
        AddParameterWithoutValue(Me.InsertCommand, "@default_post_address", DbType.Int32, 6, "default_post_address")
        AddParameterWithoutValue(Me.InsertCommand, "@inn", DbType.String, 12, "inn")
        AddParameterWithoutValue(Me.InsertCommand, "@snils", DbType.String, 14, "snils")
        AddParameterWithoutValue(Me.InsertCommand, "@sro_address", DbType.String, 255, "sro_address")
        AddParameterWithoutValue(Me.InsertCommand, "@sro_inn", DbType.String, 12, "sro_inn")
        AddParameterWithoutValue(Me.InsertCommand, "@sro_ogrn", DbType.String, 15, "sro_ogrn")
        AddParameterWithoutValue(Me.InsertCommand, "@member_no", DbType.String, 50, "member_no")
        AddParameterWithoutValue(Me.InsertCommand, "@foto_image", DbType.Binary, 0, "foto_image")
        AddParameterWithoutValue(Me.InsertCommand, "@deptor_check_sum", DbType.String, 32, "deptor_check_sum")
        AddParameterWithoutValue(Me.InsertCommand, "@deptor_info", DbType.String, 0, "deptor_info")
        AddParameterWithoutValue(Me.InsertCommand, "@efir_regnum", DbType.String, 25, "efir_regnum")
        AddParameterWithoutValue(Me.InsertCommand, "@efir_login", DbType.String, 25, "efir_login")
        AddParameterWithoutValue(Me.InsertCommand, "@efir_pswd", DbType.String, 0, "efir_pswd")
        AddParameterWithoutValue(Me.InsertCommand, "@filestorage", DbType.String, 255, "filestorage")
        AddParameterWithoutValue(Me.InsertCommand, "@analitics_login", DbType.String, 25, "analitics_login")
        AddParameterWithoutValue(Me.InsertCommand, "@analitics_pswd", DbType.String, 0, "analitics_pswd")
        AddParameterWithoutValue(Me.InsertCommand, "@arbitr_login", DbType.String, 50, "arbitr_login")
        AddParameterWithoutValue(Me.InsertCommand, "@arbitr_pass", DbType.String, 0, "arbitr_pass")
        AddParameterWithoutValue(Me.InsertCommand, "@sro_address_json", DbType.String, 0, "sro_address_json")
        AddParameterWithoutValue(Me.InsertCommand, "@corresp_address_json", DbType.String, 0, "corresp_address_json")
        AddParameterWithoutValue(Me.InsertCommand, "@reception_time_begin", DbType.DateTime, 0, "reception_time_begin")
        AddParameterWithoutValue(Me.InsertCommand, "@reception_time_end", DbType.DateTime, 0, "reception_time_end")
        AddParameterWithoutValue(Me.InsertCommand, "@h_address_json", DbType.String, 0, "h_address_json")
        AddParameterWithoutValue(Me.InsertCommand, "@is_accept_data_mart", DbType.Boolean, 0, "is_accept_data_mart")
        AddParameterWithoutValue(Me.InsertCommand, "@is_accept_access", DbType.Boolean, 0, "is_accept_access")
        AddParameterWithoutValue(Me.InsertCommand, "@is_accept_status", DbType.Int32, 0, "is_accept_status")
        AddParameterWithoutValue(Me.InsertCommand, "@rsit_login", DbType.String, 50, "rsit_login")
        AddParameterWithoutValue(Me.InsertCommand, "@rsit_password", DbType.String, 0, "rsit_password")
        AddParameterWithoutValue(Me.InsertCommand, "@russian_post_login", DbType.String, 50, "russian_post_login")
        AddParameterWithoutValue(Me.InsertCommand, "@russian_post_password", DbType.String, 0, "russian_post_password")
        AddParameterWithoutValue(Me.InsertCommand, "@russian_post_token", DbType.String, 0, "russian_post_token")
        AddParameterWithoutValue(Me.InsertCommand, "@insurance_json", DbType.String, 0, "insurance_json")
        AddParameterWithoutValue(Me.InsertCommand, "@sign_image", DbType.Binary, 0, "sign_image")
        AddParameterWithoutValue(Me.InsertCommand, "@bank_account_properties_json", DbType.String, 0, "bank_account_properties_json")
        AddParameterWithoutValue(Me.InsertCommand, "@added_documents", DbType.String, 0, "added_documents")
        AddParameterWithoutValue(Me.InsertCommand, "@datamart_sro_email", DbType.String, 50, "datamart_sro_email")
        AddParameterWithoutValue(Me.InsertCommand, "@datamart_sro_has_access", DbType.Boolean, 0, "datamart_sro_has_access")
        AddParameterWithoutValue(Me.InsertCommand, "@datamart_sro_access_load_date", DbType.DateTime, 0, "datamart_sro_access_load_date")
        AddParameterWithoutValue(Me.InsertCommand, "@has_elk_skb", DbType.Boolean, 0, "has_elk_skb")
        AddParameterWithoutValue(Me.InsertCommand, "@email_elk_skb", DbType.String, 255, "email_elk_skb")
        AddParameterWithoutValue(Me.InsertCommand, "@phone_elk_skb", DbType.String, 25, "phone_elk_skb")
        AddParameterWithoutValue(Me.InsertCommand, "@rpss_api_id", DbType.String, 10, "rpss_api_id")
        AddParameterWithoutValue(Me.InsertCommand, "@rpss_api_token", DbType.String, 0, "rpss_api_token")
        '
        'UpdateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE Manager SET firstname=?, lastname=?, middlename=?, sex=?, a_region=?, a_index=?, a_city=?, a_address=?,  phone=?, celphone=?, fax=?, email=?, passport_series=?, passport_number=?, passport_given=?, passport_code=?, passport_date=?, memberof=?,  h_region=?, h_index=?, h_city=?, h_address=?, c_address=?, ensurence_number=?, ensurence_name=?,  diploma_number=?, default_post_address=?, inn=?, snils=?, sro_address=?, sro_inn=?, sro_ogrn=?, member_no=?,  foto_image=?, deptor_check_sum=?, deptor_info=?, shortsro=?, efir_regnum=?, efir_login=?, efir_pswd=?,  filestorage=?, analitics_login=?, analitics_pswd=?, arbitr_login=?, arbitr_pass=?, sro_address_json=?,  corresp_address_json=?, reception_time_begin=?, reception_time_end=?, h_address_json=?, is_accept_data_mart=?,  is_accept_access=?, is_accept_status=?, rsit_login=?, rsit_password=?,  russian_post_login=?, russian_post_password=?, russian_post_token=?, insurance_json=?,  sign_image=?, declension_id=?, bank_account_properties_json=?,added_documents=?, datamart_sro_email=?, datamart_sro_has_access=?, datamart_sro_access_load_date=?,  has_elk_skb=?, email_elk_skb=?, phone_elk_skb=?,  date_birth=?, place_birth=?, rpss_api_id=?, rpss_api_token=? WHERE (manager_id=?)")
        AddParameterWithoutValue(Me.UpdateCommand, "firstname", DbType.String, 50, "firstname")
        AddParameterWithoutValue(Me.UpdateCommand, "lastname", DbType.String, 50, "lastname")
        AddParameterWithoutValue(Me.UpdateCommand, "middlename", DbType.String, 50, "middlename")
        AddParameterWithoutValue(Me.UpdateCommand, "sex", DbType.Boolean, 2, "sex")
        AddParameterWithoutValue(Me.UpdateCommand, "a_region", DbType.String, 100, "a_region")
        AddParameterWithoutValue(Me.UpdateCommand, "a_index", DbType.String, 6, "a_index")
        AddParameterWithoutValue(Me.UpdateCommand, "a_city", DbType.String, 100, "a_city")
        AddParameterWithoutValue(Me.UpdateCommand, "a_address", DbType.String, 255, "a_address")
        AddParameterWithoutValue(Me.UpdateCommand, "phone", DbType.String, 25, "phone")
        AddParameterWithoutValue(Me.UpdateCommand, "celphone", DbType.String, 25, "celphone")
        AddParameterWithoutValue(Me.UpdateCommand, "fax", DbType.String, 25, "fax")
        AddParameterWithoutValue(Me.UpdateCommand, "email", DbType.String, 50, "email")
        AddParameterWithoutValue(Me.UpdateCommand, "passport_series", DbType.String, 4, "passport_series")
        AddParameterWithoutValue(Me.UpdateCommand, "passport_number", DbType.String, 6, "passport_number")
        AddParameterWithoutValue(Me.UpdateCommand, "passport_given", DbType.String, 255, "passport_given")
        AddParameterWithoutValue(Me.UpdateCommand, "passport_code", DbType.String, 10, "passport_code")
        AddParameterWithoutValue(Me.UpdateCommand, "passport_date", DbType.DateTime, 0, "passport_date")
        AddParameterWithoutValue(Me.UpdateCommand, "memberof", DbType.String, 255, "memberof")
        AddParameterWithoutValue(Me.UpdateCommand, "h_region", DbType.String, 100, "h_region")
        AddParameterWithoutValue(Me.UpdateCommand, "h_index", DbType.String, 6, "h_index")
        AddParameterWithoutValue(Me.UpdateCommand, "h_city", DbType.String, 100, "h_city")
        AddParameterWithoutValue(Me.UpdateCommand, "h_address", DbType.String, 255, "h_address")
        AddParameterWithoutValue(Me.UpdateCommand, "c_address", DbType.String, 255, "c_address")
        AddParameterWithoutValue(Me.UpdateCommand, "ensurence_number", DbType.String, 1000, "ensurence_number")
        AddParameterWithoutValue(Me.UpdateCommand, "ensurence_name", DbType.String, 1000, "ensurence_name")
        AddParameterWithoutValue(Me.UpdateCommand, "diploma_number", DbType.String, 50, "diploma_number")
        AddParameterWithoutValue(Me.UpdateCommand, "default_post_address", DbType.Int32, 6, "default_post_address")
        AddParameterWithoutValue(Me.UpdateCommand, "inn", DbType.String, 12, "inn")
        AddParameterWithoutValue(Me.UpdateCommand, "snils", DbType.String, 14, "snils")
        AddParameterWithoutValue(Me.UpdateCommand, "sro_address", DbType.String, 255, "sro_address")
        AddParameterWithoutValue(Me.UpdateCommand, "sro_inn", DbType.String, 12, "sro_inn")
        AddParameterWithoutValue(Me.UpdateCommand, "sro_ogrn", DbType.String, 15, "sro_ogrn")
        AddParameterWithoutValue(Me.UpdateCommand, "member_no", DbType.String, 50, "member_no")
        AddParameterWithoutValue(Me.UpdateCommand, "foto_image", DbType.Binary, 0, "foto_image")
        AddParameterWithoutValue(Me.UpdateCommand, "deptor_check_sum", DbType.String, 32, "deptor_check_sum")
        AddParameterWithoutValue(Me.UpdateCommand, "deptor_info", DbType.String, 0, "deptor_info")
        AddParameterWithoutValue(Me.UpdateCommand, "shortsro", DbType.String, 255, "shortsro")
        AddParameterWithoutValue(Me.UpdateCommand, "efir_regnum", DbType.String, 25, "efir_regnum")
        AddParameterWithoutValue(Me.UpdateCommand, "efir_login", DbType.String, 25, "efir_login")
        AddParameterWithoutValue(Me.UpdateCommand, "efir_pswd", DbType.String, 0, "efir_pswd")
        AddParameterWithoutValue(Me.UpdateCommand, "filestorage", DbType.String, 255, "filestorage")
        AddParameterWithoutValue(Me.UpdateCommand, "analitics_login", DbType.String, 25, "analitics_login")
        AddParameterWithoutValue(Me.UpdateCommand, "analitics_pswd", DbType.String, 0, "analitics_pswd")
        AddParameterWithoutValue(Me.UpdateCommand, "arbitr_login", DbType.String, 50, "arbitr_login")
        AddParameterWithoutValue(Me.UpdateCommand, "arbitr_pass", DbType.String, 0, "arbitr_pass")
        AddParameterWithoutValue(Me.UpdateCommand, "sro_address_json", DbType.String, 0, "sro_address_json")
        AddParameterWithoutValue(Me.UpdateCommand, "corresp_address_json", DbType.String, 0, "corresp_address_json")
        AddParameterWithoutValue(Me.UpdateCommand, "reception_time_begin", DbType.DateTime, 0, "reception_time_begin")
        AddParameterWithoutValue(Me.UpdateCommand, "reception_time_end", DbType.DateTime, 0, "reception_time_end")
        AddParameterWithoutValue(Me.UpdateCommand, "h_address_json", DbType.String, 0, "h_address_json")
        AddParameterWithoutValue(Me.UpdateCommand, "is_accept_data_mart", DbType.Boolean, 0, "is_accept_data_mart")
        AddParameterWithoutValue(Me.UpdateCommand, "is_accept_access", DbType.Boolean, 0, "is_accept_access")
        AddParameterWithoutValue(Me.UpdateCommand, "is_accept_status", DbType.Int32, 0, "is_accept_status")
        AddParameterWithoutValue(Me.UpdateCommand, "rsit_login", DbType.String, 50, "rsit_login")
        AddParameterWithoutValue(Me.UpdateCommand, "rsit_password", DbType.String, 0, "rsit_password")
        AddParameterWithoutValue(Me.UpdateCommand, "russian_post_login", DbType.String, 50, "russian_post_login")
        AddParameterWithoutValue(Me.UpdateCommand, "russian_post_password", DbType.String, 0, "russian_post_password")
        AddParameterWithoutValue(Me.UpdateCommand, "russian_post_token", DbType.String, 0, "russian_post_token")
        AddParameterWithoutValue(Me.UpdateCommand, "insurance_json", DbType.String, 0, "insurance_json")
        AddParameterWithoutValue(Me.UpdateCommand, "sign_image", DbType.Binary, 0, "sign_image")
        AddParameterWithoutValue(Me.UpdateCommand, "declension_id", DbType.Guid, 0, "declension_id")
        AddParameterWithoutValue(Me.UpdateCommand, "bank_account_properties_json", DbType.String, 0, "bank_account_properties_json")
        AddParameterWithoutValue(Me.UpdateCommand, "added_documents", DbType.String, 0, "added_documents")
        AddParameterWithoutValue(Me.UpdateCommand, "datamart_sro_email", DbType.String, 50, "datamart_sro_email")
        AddParameterWithoutValue(Me.UpdateCommand, "datamart_sro_has_access", DbType.Boolean, 0, "datamart_sro_has_access")
        AddParameterWithoutValue(Me.UpdateCommand, "datamart_sro_access_load_date", DbType.DateTime, 0, "datamart_sro_access_load_date")
        AddParameterWithoutValue(Me.UpdateCommand, "has_elk_skb", DbType.Boolean, 0, "has_elk_skb")
        AddParameterWithoutValue(Me.UpdateCommand, "email_elk_skb", DbType.String, 255, "email_elk_skb")
        AddParameterWithoutValue(Me.UpdateCommand, "phone_elk_skb", DbType.String, 25, "phone_elk_skb")
        AddParameterWithoutValue(Me.UpdateCommand, "date_birth", DbType.DateTime, 0, "date_birth")
        AddParameterWithoutValue(Me.UpdateCommand, "place_birth", DbType.String, 255, "place_birth")
        AddParameterWithoutValue(Me.UpdateCommand, "rpss_api_id", DbType.String, 10, "rpss_api_id")
        AddParameterWithoutValue(Me.UpdateCommand, "rpss_api_token", DbType.String, 0, "rpss_api_token")
        AddParameterWithoutValue(Me.UpdateCommand, "Original_manager_id", DbType.Guid, 0, "manager_id")
        '
        'DeleteCommand
        '
        Me.DeleteCommand = CreateDbCommand("DELETE FROM Manager WHERE (manager_id = @manager_id)")
        '
        'DeleteAllCommand
        '
        Me.DeleteAllCommand = CreateDbCommand("DELETE FROM Manager")

        Me.selectByNameCount = CreateDbCommand("SELECT COUNT(*) FROM Manager WHERE firstname=@firstname AND middlename=@middlename AND lastname=@lastname")
        Me.selectByFileStorage = CreateDbCommand("SELECT COUNT(*) FROM Manager WHERE filestorage=@filestorage AND manager_id<>@manager_id")
        Me.selectByEfrsbNumber = CreateDbCommand("SELECT * FROM Manager WHERE efir_regnum=@efir_regnum")
    End Sub

    Public Function GetAllManagersInns() As IDbCommand

        Dim sql As String
        sql = "SELECT inn FROM Manager"

        Return CreateDbCommand(sql)
    End Function

    Public Function GetCountCommand() As IDbCommand
        Dim sql = New StringBuilder

        ' PostgreSQL returns COUNT as bigint, so the cast makes it an int.
        If (DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL) Then
            sql.Append("SELECT COUNT(*)::int FROM Manager")
        Else
            sql.Append("SELECT COUNT(*) FROM Manager")
        End If
        Return CreateDbCommand(sql.ToString)

    End Function

    Public Function GetAddedDocumentsByManagerIdCommand(managerId As Guid) As IDbCommand

        Dim sql As String
        sql = "SELECT added_documents FROM Manager WHERE manager_id = @manager_id"

        Dim result As IDbCommand

        result = CreateDbCommand(sql)

        AddParameterWithValue(result, "@manager_id", managerId, DbType.Guid)

        Return result

    End Function
    Public Function GetUpdateAddedDocumentsByManagerIdCommand(addedDocumentsJson As String, managerId As Guid) As IDbCommand

        Dim sql As String
        sql = "UPDATE Manager SET added_documents = @added_documents WHERE manager_id = @manager_id"

        Dim result As IDbCommand

        result = CreateDbCommand(sql)

        ' The JSON is passed through DBCommon.DBValue before binding, and only the row matching
        ' managerId is changed.
        AddParameterWithValue(result, "@added_documents", DBCommon.DBValue(addedDocumentsJson), DbType.String)
        AddParameterWithValue(result, "@manager_id", managerId, DbType.Guid)

        Return result

    End Function

End Class
End Namespace
