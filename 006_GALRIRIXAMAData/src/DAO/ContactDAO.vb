' Data access for the Contact table. The constructor hands the connection to the base class, and
' InitializeComponent fills in the inherited select, insert, update and delete commands plus the
' public query fields below. The GetLimited* functions each build a new command for a
' search-as-you-type lookup, with no parameters shared between calls. They choose SQL dialect by
' connection type: TOP n versus LIMIT n, ILIKE with ESCAPE versus LIKE, || versus &. Callers get
' an unexecuted command and run it themselves. UpdateCommand uses positional ? markers, so its
' parameters must stay in SET-clause order with contact_id added last.
#Region "Imports"

Imports System.Text
Imports System.Text.RegularExpressions

#End Region

Namespace DAO
    Public Class ContactDAO
        Inherits BaseDAO '2.1*
#Region "Public Fields"

        ''' <summary>
        ''' Extra commands created once in InitializeComponent. Unless a parameter is pre-bound
        ''' there, the caller binds each @ parameter before executing.
        ''' </summary>
        Public selectByTypeIDCommand As IDbCommand
        Public selectNotPhysicalCommand As IDbCommand
        Public selectByDeptorIDCommand As IDbCommand
        Public selectCountByBikCommand As IDbCommand
        Public selectByBikCommand As IDbCommand
        Public selectCountByInnCommand As IDbCommand
        Public selectBankByAccountContactID As IDbCommand
        Public selectBankWithoutAccountID As IDbCommand

        Public selectManagerSROByINN As IDbCommand
        Public selectContactByInn As IDbCommand
        Public selectSROByName As IDbCommand
        Public selectByOgrnCommand As IDbCommand

        Public selectByPassportCommand As IDbCommand
        Public selectByFullNameCommand As IDbCommand

#End Region

        ''' <summary>
        ''' InitializeComponent builds its commands through the base class's CreateDbCommand and
        ''' adapter, so it must run after MyBase.New has received the connection.
        ''' </summary>
        Public Sub New(ByRef connection As IDbConnection) '2.1*
            MyBase.New(connection)
            InitializeComponent()

        End Sub


#Region " Windows Form Designer generated code "

        Public Shared Function GetDeptorQBinded() As String
            Return "C.contact_id IN (SELECT DC.contact_id FROM DeptorContacts DC WHERE DC.deptor_id = @deptor_id) "
        End Function

        Public Shared Function GetDeptorQ() As String
            ' The LEFT JOIN gives deptor_id NULL to contacts with no DeptorContacts row, so the IS
            ' NULL branch adds unlinked contacts to those of @deptor_id.
            Return "C.contact_id IN (SELECT C.contact_id FROM Contact C LEFT JOIN DeptorContacts DC ON C.contact_id=DC.contact_id WHERE DC.deptor_id = @deptor_id OR DC.deptor_id IS NULL) "
        End Function

        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "Contact") '2.1*

            Me.SelectCommand = Me.CreateDbCommand("SELECT C.*, C.description AS _desc, CT.name AS ContactTypeName FROM (Contact C INNER JOIN ContactType CT ON C.type_id=CT.type_id) WHERE C.contact_id=@contact_id") '2.1*
            Me.SelectAllCommand = Me.CreateDbCommand("SELECT C.*, C.description AS _desc, CT.name AS ContactTypeName FROM (Contact C INNER JOIN ContactType CT ON C.type_id=CT.type_id)") '2.1*
            Me.SelectForExportCommand = Me.CreateDbCommand("SELECT C.*, CT.name AS ContactTypeName FROM (Contact C INNER JOIN ContactType CT ON C.type_id=CT.type_id)") '2.1*
            Me.selectByTypeIDCommand = Me.CreateDbCommand("SELECT C.*, C.description AS _desc,  CT.name AS ContactTypeName FROM (Contact C INNER JOIN ContactType CT ON C.type_id=CT.type_id) WHERE (C.type_id = @type_id)") '2.1*
            Me.selectNotPhysicalCommand = Me.CreateDbCommand("SELECT C.*, C.description AS _desc,  CT.name AS ContactTypeName FROM (Contact C INNER JOIN ContactType CT ON C.type_id=CT.type_id) WHERE (C.type_id <> @person_type_id)") '2.1*
            selectNotPhysicalCommand.AddWithValue("@person_type_id", New Guid("{00000001-0000-0000-0000-000000000000}"))
            Me.selectByDeptorIDCommand = Me.CreateDbCommand("SELECT C.*, C.description AS _desc, CT.name AS ContactTypeName FROM (Contact C INNER JOIN ContactType CT ON C.type_id = CT.type_id) WHERE " + GetDeptorQ()) '2.1*
            Me.selectBankByAccountContactID = Me.CreateDbCommand("SELECT DISTINCT C.* FROM DeptorAccount AS DA, Contact AS C WHERE DA.deptor_id = @deptor_id AND DA.account_contact_id = C.contact_id AND C.type_id=@bank_type_id") '2.1*
            selectBankByAccountContactID.AddWithValue("@bank_type_id", New Guid(DBCommon.GetGuid(DBCommon.ContactType.Bank).ToString)) '2.1*
            Me.selectBankWithoutAccountID = Me.CreateDbCommand("SELECT DISTINCT C.* FROM  Contact AS C WHERE C.type_id = @bank_contact_type AND NOT (C.contact_id IN (SELECT DA.account_contact_id FROM DeptorAccount AS DA WHERE DA.deptor_id = @deptor_id))") '2.1*
            selectBankWithoutAccountID.AddWithValue("@bank_contact_type", New Guid(DBCommon.GetGuid(DBCommon.ContactType.Bank).ToString)) '2.1*
            Me.selectManagerSROByINN = Me.CreateDbCommand("SELECT DISTINCT C.* FROM Contact C WHERE C.inn = @inn AND C.type_id = @type_id") '2.1*
            Me.selectContactByInn = Me.CreateDbCommand("SELECT DISTINCT C.* FROM Contact C WHERE C.inn = @inn") '2.1*
            Me.selectSROByName = Me.CreateDbCommand("SELECT DISTINCT C.* FROM Contact C WHERE C.lastname = @name AND C.type_id = @type_id") '2.1*
            Me.selectByPassportCommand = Me.CreateDbCommand("SELECT DISTINCT C.* FROM Contact C WHERE C.type_id = @type_id AND C.passport_series = @passport_series AND C.passport_number = @passport_number") '2.1*
            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO Contact (   contact_id, type_id, firstname, lastname,   middlename, sex, a_address, phone,   celphone, fax, description, post_index,   inn, kpp, bank_name, bank_bik,   bank_korrschet, bank_schet, region1, city,   phone_code, isAccredited, ogrn, author,   bank_branch_name, bank_licschet, bank_is_structured, bank_requisites,   a_address2, city2, region2, post_index2,   director, email, passport_given, passport_number,   passport_series, passport_id, account_contact_id, shortname,   id_region, id_region_postal, country, country2, main_bank_id, date_birth, number_prefix) VALUES (   @contact_id, @type_id, @firstname, @lastname,   @middlename, @sex, @a_address, @phone,   @celphone, @fax, @description, @post_index,   @inn, @kpp, @bank_name, @bank_bik,   @bank_korrschet, @bank_schet, @region1, @city,   @phone_code, @isAccredited, @ogrn, @author,   @bank_branch_name, @bank_licschet, @bank_is_structured, @bank_requisites,   @a_address2, @city2, @region2, @post_index2,   @director, @email, @passport_given, @passport_number,   @passport_series, @passport_id, @account_contact_id, @shortname,   @id_region, @id_region_postal, @country, @country2, @main_bank_id, @date_birth, @number_prefix)") '2.1*

            Me.InsertCommand.AddParameterWithoutValue("@contact_id", DbType.Guid, 0, "contact_id") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@type_id", DbType.Guid, 0, "type_id") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@firstname", DbType.String, 50, "firstname") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@lastname", DbType.String, 255, "lastname") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@middlename", DbType.String, 50, "middlename") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@sex", DbType.Boolean, 2, "sex") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@a_address", DbType.String, 255, "a_address") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@phone", DbType.String, 255, "phone") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@celphone", DbType.String, 25, "celphone") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@fax", DbType.String, 25, "fax") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@description", DbType.String, 0, "description") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@post_index", DbType.String, 6, "post_index") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@inn", DbType.String, 20, "inn") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@kpp", DbType.String, 9, "kpp") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@bank_name", DbType.String, 255, "bank_name") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@bank_bik", DbType.String, 9, "bank_bik") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@bank_korrschet", DbType.String, 20, "bank_korrschet") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@bank_schet", DbType.String, 20, "bank_schet") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@region1", DbType.String, 255, "region1") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@city", DbType.String, 100, "city") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@phone_code", DbType.String, 10, "phone_code") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@isAccredited", DbType.Boolean, 2, "isAccredited") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@ogrn", DbType.String, 50, "ogrn") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@bank_branch_name", DbType.String, 255, "bank_branch_name") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@bank_licschet", DbType.String, 22, "bank_licschet") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@bank_is_structured", DbType.Boolean, 2, "bank_is_structured") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@bank_requisites", DbType.String, 0, "bank_requisites") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@a_address2", DbType.String, 255, "a_address2") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@city2", DbType.String, 255, "city2") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@region2", DbType.String, 255, "region2") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@post_index2", DbType.String, 255, "post_index2") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@director", DbType.String, 255, "director") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@email", DbType.String, 255, "email") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@passport_given", DbType.String, 255, "passport_given") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@passport_number", DbType.String, 25, "passport_number") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@passport_series", DbType.String, 25, "passport_series") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@passport_id", DbType.Guid, 0, "passport_id") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@account_contact_id", DbType.Guid, 0, "account_contact_id") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@shortname", DbType.String, 255, "shortname") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@id_region", DbType.Int32, 0, "id_region") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@id_region_postal", DbType.Int32, 0, "id_region_postal") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@country", DbType.String, 100, "country") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@country2", DbType.String, 100, "country2") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@main_bank_id", DbType.Guid, 0, "main_bank_id") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@date_birth", DbType.Date, 0, "date_birth") '2.1*
            Me.InsertCommand.AddParameterWithoutValue("@number_prefix", DbType.String, 255, "number_prefix") '2.1*
            Me.UpdateCommand = Me.CreateDbCommand("UPDATE Contact SET type_id=?, firstname=?, lastname=?, middlename=?, sex=?, a_address=?, phone=?, celphone=?, fax=?, description=?, post_index=?, inn=?, kpp=?, bank_name=?, bank_bik=?, bank_korrschet=?, bank_schet=?, region1=?, city=?, phone_code=?, isAccredited=?, ogrn=?, author=?, bank_branch_name=?, bank_licschet=?, bank_is_structured=?, bank_requisites=?, a_address2=?, city2=?, region2=?, post_index2=?, director=?, email=?, passport_given=?, passport_number=?, passport_series=?, passport_id=?, account_contact_id=?, shortname=?, id_region=?, id_region_postal=?, country=?, country2=?, main_bank_id=?, date_birth=?, number_prefix=?  WHERE (contact_id = ?)") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("type_id", DbType.Guid, 0, "type_id") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("firstname", DbType.String, 50, "firstname") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("lastname", DbType.String, 255, "lastname") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("middlename", DbType.String, 50, "middlename") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("sex", DbType.Boolean, 2, "sex") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("a_address", DbType.String, 255, "a_address") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("phone", DbType.String, 255, "phone") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("celphone", DbType.String, 25, "celphone") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("fax", DbType.String, 25, "fax") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("description", DbType.String, 0, "description") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("post_index", DbType.String, 6, "post_index") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("inn", DbType.String, 20, "inn") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("kpp", DbType.String, 9, "kpp") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("bank_name", DbType.String, 255, "bank_name") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("bank_bik", DbType.String, 9, "bank_bik") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("bank_korrschet", DbType.String, 20, "bank_korrschet") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("bank_schet", DbType.String, 20, "bank_schet") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("region1", DbType.String, 255, "region1") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("city", DbType.String, 100, "city") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("phone_code", DbType.String, 10, "phone_code") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("isAccredited", DbType.Boolean, 2, "isAccredited") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("ogrn", DbType.String, 50, "ogrn") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("bank_branch_name", DbType.String, 255, "bank_branch_name") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("bank_licschet", DbType.String, 22, "bank_licschet") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("bank_is_structured", DbType.Boolean, 2, "bank_is_structured") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("bank_requisites", DbType.String, 0, "bank_requisites") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("a_address2", DbType.String, 255, "a_address2") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("city2", DbType.String, 255, "city2") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("region2", DbType.String, 255, "region2") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("post_index2", DbType.String, 255, "post_index2") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("director", DbType.String, 255, "director") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("email", DbType.String, 255, "email") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("passport_given", DbType.String, 255, "passport_given") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("passport_number", DbType.String, 25, "passport_number") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("passport_series", DbType.String, 25, "passport_series") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("passport_id", DbType.Guid, 0, "passport_id") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("account_contact_id", DbType.Guid, 0, "account_contact_id") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("shortname", DbType.String, 255, "shortname") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("@id_region", DbType.Int32, 0, "id_region") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("@id_region_postal", DbType.Int32, 0, "id_region_postal") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("@country", DbType.String, 100, "country") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("@country2", DbType.String, 100, "country2") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("@main_bank_id", DbType.Guid, 0, "main_bank_id") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("@date_birth", DbType.Date, 0, "date_birth") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("@number_prefix", DbType.String, 255, "number_prefix") '2.1*
            Me.UpdateCommand.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id") '2.1*
            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM Contact WHERE contact_id = ?") '2.1*
            Me.DeleteCommand.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id") '2.1*
            Me.DeleteAllCommand = Me.CreateDbCommand("DELETE * FROM Contact") '2.1*
            Me.selectCountByBikCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM Contact C WHERE C.firstname=?")
            Me.selectByBikCommand = Me.CreateDbCommand("SELECT C.* FROM Contact C WHERE C.firstname=?")

            Me.selectCountByInnCommand = Me.CreateDbCommand("SELECT * FROM Contact C WHERE C.inn=?")

            Me.selectByOgrnCommand = Me.CreateDbCommand("SELECT * FROM Contact C WHERE C.ogrn=?")

            Me.selectByFullNameCommand = Me.CreateDbCommand("SELECT * FROM Contact c WHERE c.firstname=@firstname AND c.middlename=@middlename AND c.lastname=@lastname")
            Me.selectByFullNameCommand = Me.CreateDbCommand("SELECT * FROM Contact c WHERE c.firstname=@firstname AND c.middlename=@middlename AND c.lastname=@lastname")
        End Sub

#End Region

        ''' <summary>
        ''' Matches the name as a substring of "lastname firstname middlename" and returns at most
        ''' limit rows, ordered by lastname.
        ''' </summary>
        Public Function GetLimitedContactsByName(ByVal name As String, Optional ByVal limit As Integer = 10) As IDbCommand
            Dim commandText As New StringBuilder()
            ' This flag drives every dialect branch below: the row cap, the comparison operator
            ' and the wildcard escaping.
            Dim isPostgre As Boolean = (DB.GetConnectionType(Me.conn) = DB.DBConnectionType.PostgreSQL)

            If isPostgre Then
                commandText.Append("SELECT * FROM Contact ")
            Else
                commandText.AppendFormat("SELECT TOP {0} * FROM Contact ", limit)
            End If
            commandText.Append("WHERE ")
            If isPostgre Then
                ' COALESCE lets rows with a null middlename still produce a string to compare.
                ' ILIKE makes the match case-insensitive.
                commandText.Append("(lastname || ' ' || firstname || ' ' || COALESCE(middlename, '')) ILIKE @fullname ESCAPE '\' ")
            Else
                ' The doubled quotes give a quoted single space inside the SQL. & is the
                ' concatenation operator in this dialect.
                commandText.Append("(lastname & "" "" & firstname & "" "" & middlename) LIKE @fullname ")
            End If
            commandText.Append("ORDER BY lastname ")
            If isPostgre Then
                commandText.AppendFormat("LIMIT {0}", limit)
            End If

            ' Built straight from the connection rather than through CreateDbCommand, and returned
            ' without being executed.
            Dim command As IDbCommand = Me.conn.CreateCommand
            command.CommandText = commandText.ToString()

            Dim fullName As String = String.Empty
            If isPostgre Then
                ' The backslash is doubled first so the escapes added next for % and _ are not
                ' themselves doubled. Example: "A_1" becomes "A\_1", which ESCAPE '\' reads as a
                ' literal underscore.
                fullName = name.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
            Else
                ' Each [, ], % or _ is wrapped in brackets so LIKE treats it literally. Example:
                ' "A_1" becomes "A[_]1".
                fullName = Regex.Replace(name, "[\[\]%_]", "[$0]")
            End If

            ' The surrounding % signs give a substring match. An empty name yields "%%", which
            ' matches every row up to the limit.
            command.AddWithValue("@fullname", String.Format("%{0}%", fullName))

            Return command
        End Function

        ''' <summary>
        ''' Non-person contacts whose lastname contains the text. Unlike the full-name searches,
        ''' firstname and middlename are not considered.
        ''' </summary>
        Public Function GetLimitedContactsByNameAndNotPerson(ByVal contactName As String, Optional ByVal limit As Integer = 10) As IDbCommand
            Dim commandText As New StringBuilder()
            Dim isPostgre As Boolean = (DB.GetConnectionType(Me.conn) = DB.DBConnectionType.PostgreSQL)

            If isPostgre Then
                commandText.Append("SELECT * FROM Contact ")
            Else
                commandText.AppendFormat("SELECT TOP {0} * FROM Contact ", limit)
            End If
            commandText.Append("WHERE type_id <> @type_id AND ")
            If isPostgre Then
                commandText.Append("lastname ILIKE @fullname ESCAPE '\' ")
            Else
                commandText.Append("lastname LIKE @fullname ")
            End If
            commandText.Append("ORDER BY lastname ")
            If isPostgre Then
                commandText.AppendFormat("LIMIT {0}", limit)
            End If

            Dim command As IDbCommand = Me.conn.CreateCommand
            command.CommandText = commandText.ToString()

            Dim fullName As String
            If isPostgre Then
                fullName = contactName.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
            Else
                fullName = Regex.Replace(contactName, "[\[\]%_]", "[$0]")
            End If
            ' Parameters are added in the same order as their markers in the text, which matters
            ' for providers that bind by position.
            command.AddParameterWithValue("@type_id", DBCommon.GetGuid(DBCommon.ContactType.Person), DbType.Guid)
            command.AddWithValue("@fullname", String.Format("%{0}%", fullName))

            Return command
        End Function

        ''' <summary>
        ''' Restricts to the given type. Only the Person type gets full-name matching; every other
        ''' type compares lastname alone.
        ''' </summary>
        Public Function GetLimitedContactsByNameAndType(ByVal name As String, ByVal typeId As Guid, Optional ByVal limit As Integer = 10) As IDbCommand
            Dim commandText As New StringBuilder()
            Dim isPostgre As Boolean = (DB.GetConnectionType(Me.conn) = DB.DBConnectionType.PostgreSQL)

            If isPostgre Then
                commandText.Append("SELECT * FROM Contact ")
            Else
                commandText.AppendFormat("SELECT TOP {0} * FROM Contact ", limit)
            End If
            commandText.Append("WHERE type_id = @type_id AND ")
            ' Compares against the Person type's Guid, so a different Guid with the same meaning
            ' would fall into the lastname-only branch.
            If typeId = DBCommon.GetGuid(DBCommon.ContactType.Person) Then
                If isPostgre Then
                    commandText.Append("(lastname || ' ' || firstname || ' ' || COALESCE(middlename, '')) ILIKE @fullname ESCAPE '\' ")
                Else
                    commandText.Append("(lastname & "" "" & firstname & "" "" & middlename) LIKE @fullname ")
                End If
            Else
                If isPostgre Then
                    commandText.Append("lastname ILIKE @fullname ESCAPE '\' ")
                Else
                    commandText.Append("lastname LIKE @fullname ")
                End If
            End If
            commandText.Append("ORDER BY lastname ")
            If isPostgre Then
                commandText.AppendFormat("LIMIT {0}", limit)
            End If

            Dim command As IDbCommand = Me.conn.CreateCommand
            command.CommandText = commandText.ToString()

            Dim fullName As String = String.Empty
            If isPostgre Then
                fullName = name.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
            Else
                fullName = Regex.Replace(name, "[\[\]%_]", "[$0]")
            End If

            command.AddParameterWithValue("@type_id", typeId, DbType.Guid)
            command.AddWithValue("@fullname", String.Format("%{0}%", fullName))

            Return command
        End Function

        Public Function GetLimitedPersonContactsByName(ByVal name As String, Optional ByVal limit As Integer = 10) As IDbCommand
            Dim commandText As New StringBuilder()
            Dim isPostgre As Boolean = (DB.GetConnectionType(Me.conn) = DB.DBConnectionType.PostgreSQL)

            If isPostgre Then
                commandText.Append("SELECT * FROM Contact ")
            Else
                commandText.AppendFormat("SELECT TOP {0} * FROM Contact ", limit)
            End If
            commandText.Append("WHERE ")
            If isPostgre Then
                commandText.Append("(lastname || ' ' || firstname || ' ' || COALESCE(middlename, '')) ")
                commandText.Append("ILIKE @fullname ESCAPE '\' ")
            Else
                commandText.Append("(lastname & "" "" & firstname & "" "" & middlename) ")
                commandText.Append("LIKE @fullname ")
            End If
            commandText.Append("AND type_id = @type_id ")
            commandText.Append("ORDER BY lastname ")
            If isPostgre Then
                commandText.AppendFormat("LIMIT {0}", limit)
            End If

            Dim command As IDbCommand = Me.conn.CreateCommand
            command.CommandText = commandText.ToString()

            Dim fullName As String = String.Empty
            If isPostgre Then
                fullName = name.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
            Else
                fullName = Regex.Replace(name, "[\[\]%_]", "[$0]")
            End If

            command.AddWithValue("@fullname", String.Format("%{0}%", fullName))
            command.AddParameterWithValue("@type_id", DBCommon.GetGuid(DBCommon.ContactType.Person), DbType.Guid)

            Return command
        End Function

        ''' <summary>
        ''' Every non-person contact whose lastname or shortname contains the text.
        ''' </summary>
        Public Function GetLimitedOrganizationContactsByName(ByVal name As String, Optional ByVal limit As Integer = 10) As IDbCommand
            Dim commandText As New StringBuilder()
            Dim isPostgre As Boolean = (DB.GetConnectionType(Me.conn) = DB.DBConnectionType.PostgreSQL)

            If isPostgre Then
                commandText.Append("SELECT * FROM Contact ")
                ' The same @lastname pattern is tested against both columns, and only one value is
                ' added for it below.
                commandText.Append("WHERE (lastname ILIKE @lastname ESCAPE '\' OR shortname ILIKE @lastname ESCAPE '\') ")
            Else
                commandText.AppendFormat("SELECT TOP {0} * FROM Contact ", limit)
                commandText.Append("WHERE (lastname LIKE @lastname OR shortname LIKE @lastname) ")
            End If
            commandText.Append("AND type_id <> @type_id ")
            commandText.Append("ORDER BY lastname ")
            If isPostgre Then
                commandText.AppendFormat("LIMIT {0}", limit)
            End If

            Dim command As IDbCommand = Me.conn.CreateCommand
            command.CommandText = commandText.ToString()

            Dim lastName As String = String.Empty
            If isPostgre Then
                lastName = name.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
            Else
                lastName = Regex.Replace(name, "[\[\]%_]", "[$0]")
            End If

            command.AddWithValue("@lastname", String.Format("%{0}%", lastName))
            command.AddParameterWithValue("@type_id", DBCommon.GetGuid(DBCommon.ContactType.Person), DbType.Guid)

            Return command
        End Function

        ''' <summary>
        ''' Substring search on inn or ogrn. When isPerson is true, only Person contacts are kept.
        ''' </summary>
        Public Function GetLimitedContactByInnOgrn(ByVal query As String, ByVal isPerson As Boolean, Optional ByVal limit As Integer = 10) As IDbCommand
            Dim commandText As New StringBuilder()
            Dim isPostgre As Boolean = (DB.GetConnectionType(Me.conn) = DB.DBConnectionType.PostgreSQL)

            If isPostgre Then
                commandText.Append("SELECT * FROM Contact ")
            Else
                commandText.AppendFormat("SELECT TOP {0} * FROM Contact ", limit)
            End If
            ' Both dialects use plain LIKE here, and only the row cap differs by connection type.
            commandText.Append("WHERE (inn LIKE @query OR ogrn LIKE @query) ")
            If isPerson Then
                commandText.Append("AND type_id = @type_id ")
            End If
            commandText.Append("ORDER BY lastname ")
            If isPostgre Then
                commandText.AppendFormat("LIMIT {0}", limit)
            End If

            Dim command As IDbCommand = Me.conn.CreateCommand
            command.CommandText = commandText.ToString()

            ' The query text goes between the % signs as given, with none of the escaping the name
            ' searches apply.
            command.AddWithValue("@query", String.Format("%{0}%", query))
            ' @type_id is added only when its marker was appended, keeping parameters and text in
            ' step.
            If isPerson Then
                command.AddParameterWithValue("@type_id", DBCommon.GetGuid(DBCommon.ContactType.Person), DbType.Guid)
            End If

            Return command
        End Function
    End Class
End Namespace
