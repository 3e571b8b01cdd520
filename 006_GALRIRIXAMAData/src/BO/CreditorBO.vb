' Reads creditors of a management procedure from the database and turns creditor registry rows
' into the six text fields of a registry entry. Each query method creates a CreditorDAO on the
' shared DB.g_Connection, picks or extends a select command, binds parameters, fills a typed
' dataset, and rethrows any failure as BOException with the original as inner exception.
' GetCreditorInfo either reads preformatted columns or builds the fields from raw columns in
' GetCreditorInfoForRoot, which calls GetCreditorAddress and GetCreditorBankPropsFull.
' CreditorRegistryInfo copies that list into named fields by position, so the order of Add calls
' in both builders must match its constructor.
Imports System.Text
Imports GALRIRIX.AMA.Data.DAO
Imports log4net

Namespace BO
Public Class CreditorBO
    Private Shared _log As ILog = LogManager.GetLogger(GetType(CreditorBO))

    ''' <summary>
    ''' An empty FilterString leaves the DAO's select-all command unchanged. Any other value is
    ''' appended after " WHERE ", so it must be a bare condition, and the base command must not
    ''' already contain a WHERE clause.
    ''' </summary>
    Public Shared Function GetAll(Optional ByVal FilterString As String = "") As ContactDS
        Try
            Dim dao As CreditorDAO
            Dim ds As ContactDS
            dao = New CreditorDAO(DB.g_Connection)

            ds = New ContactDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            If FilterString <> String.Empty Then
                dao.oleDBDA.SelectCommand.CommandText &= " WHERE " & FilterString
            End If
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов", ex)
        End Try
    End Function

    ''' <summary>
    ''' The filled dataset is passed through ContactBO.FillContactFullName before it is returned.
    ''' The Binded variant below returns the raw dataset and differs only in the query text it
    ''' appends.
    ''' </summary>
    Public Shared Function GetByDeptorId(ByVal DeptorID As Guid, Optional ByVal FilterString As String = "") As ContactDS
        Return ContactBO.FillContactFullName(GetByDeptorIdCommandText(DeptorID, CreditorDAO.GetDeptorQ(), FilterString))
    End Function

    Public Shared Function GetByDeptorIdBinded(ByVal DeptorID As Guid, Optional ByVal FilterString As String = "") As ContactDS
        Return GetByDeptorIdCommandText(DeptorID, CreditorDAO.GetDeptorQBinded(), FilterString)
    End Function

    ''' <summary>
    ''' The DAO's base select is extended with CommandText, and then with the filter. The combined
    ''' text must already have a WHERE clause, because the filter is joined with AND. It is wrapped
    ''' in parentheses so that an OR inside it cannot escape the preceding conditions. For example,
    ''' "a=1 OR b=2" becomes " AND (a=1 OR b=2)".
    ''' </summary>
    Private Shared Function GetByDeptorIdCommandText(ByVal DeptorID As Guid, CommandText As String, Optional ByVal FilterString As String = "") As ContactDS
        Try
            Dim dao As CreditorDAO
            Dim ds As ContactDS

            dao = New CreditorDAO(DB.g_Connection)

            ds = New ContactDS
            dao.oleDBDA.SelectCommand = dao.SelectByDeptorIDCommand
            dao.oleDBDA.SelectCommand.CommandText &= CommandText
            If FilterString <> String.Empty Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND (" & FilterString & ")"
            End If
            ' The deptor id is bound after all text is appended, so the placeholder can sit in
            ' either the base command or the appended CommandText.
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            dao.oleDBDA.Fill(ds)

            Return ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении кредиторов по предприятию", ex)
        End Try
    End Function

    ''' <summary>
    ''' ExcludeDate defaults to Nothing, which for Date is Date.MinValue. That value means "no
    ''' exclusion date was given".
    ''' </summary>
    Public Shared Function GetListByDeptorEx(ByVal ManProcID As Guid, Optional ByVal IncludedOnly As Boolean = True, Optional ByVal ExcludeDate As Date = Nothing) As ContactDS
        Dim dao As New CreditorDAO(DB.g_Connection)
        Try

            Dim ds As New ContactDS

            If IncludedOnly Then
                dao.oleDBDA.SelectCommand = dao.SelectByDeptorExCommand
            Else
                dao.oleDBDA.SelectCommand = dao.SelectByDeptorEx2Command
            End If

            ' A real exclusion date replaces the command chosen from IncludedOnly, so IncludedOnly
            ' has no effect whenever a date is passed.
            If ExcludeDate <> Date.MinValue Then
                dao.oleDBDA.SelectCommand = dao.SelectByDeptorEx4Command
            End If

            ' Both parameters are bound whichever of the three commands was chosen. When no date
            ' was given, @exclude_date receives the DBValue form of Date.MinValue.
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

            dao.oleDBDA.SelectCommand.AddWithValue("@exclude_date", DBCommon.DBValue(ExcludeDate))


            dao.oleDBDA.Fill(ds)
            Return ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов предприятия", ex)
        End Try
    End Function

    ''' <summary>
    ''' Unlike GetListByDeptorEx, this method always uses the creditor-registry command and requires
    ''' an exclusion date.
    ''' </summary>
    Public Shared Function GetListByDeptorExAllRegistry(ByVal ManProcID As Guid, ByVal ExcludeDate As Date) As ContactDS
        Dim dao As New CreditorDAO(DB.g_Connection)
        Try
            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.SelectByDeptorExCreditorCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@exclude_date", DBCommon.DBValue(ExcludeDate))
            dao.oleDBDA.Fill(ds)
            Return ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов предприятия", ex)
        End Try
    End Function

    Public Shared Function GetListForBuildingRegistry(ByVal ManProcID As Guid, Optional ByVal IncludedOnly As Boolean = True) As ContactDS
        Dim dao As New CreditorDAO(DB.g_Connection)
        Try
            Dim ds As New ContactDS

            ' The base command text leaves a subquery parenthesis open, and both branches below
            ' close it. Appending nothing here would leave the SQL unbalanced.
            dao.oleDBDA.SelectCommand = dao.SelectForBuildingRegistryCommand

            If IncludedOnly Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND CC.include=true)"
            Else
                dao.oleDBDA.SelectCommand.CommandText &= ")"
            End If

            ' The procedure id is bound under the name @manager_id, which is the placeholder this
            ' DAO command uses.
            dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(ManProcID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов предприятия по реестру жилых помещений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Creditors of the basic register whose claims stand in the building participants' queue (10, parts 1 and 2).
    ''' </summary>
    Public Shared Function GetListForBuildingRegistryOfBasic(ByVal ManProcID As Guid, Optional ByVal IncludedOnly As Boolean = True) As ContactDS
        ' The query is built here instead of coming from the DAO. It selects contacts that have at
        ' least one claim in queue 10, part 1 or 2, of this procedure. The If expression supplies
        ' the closing parenthesis of EXISTS, either with or without the include filter.
        Try
            Dim ds As New ContactDS
            Using cmd = DB.g_Connection.CreateCommand()
                cmd.CommandText = "SELECT * FROM Contact C WHERE EXISTS(SELECT * FROM CreditorRegistry CR INNER JOIN CreditorClaim CC ON CC.registry_id=CR.registry_id " &
                    "WHERE CR.manproc_id=@manproc_id AND CR.queue=10 AND (CR.part=1 OR CR.part=2) AND CR.contact_id=C.contact_id" & If(IncludedOnly, " AND CC.include=true)", ")")
                ' ManProcID is bound directly, without the DBCommon.DBValue wrapping that the
                ' DAO-based methods use.
                cmd.AddWithValue("@manproc_id", ManProcID)
                Dim da = DB.g_Connection.GetAdapter
                da.SelectCommand = cmd
                ' The unnamed result set "Table" is mapped to "Contact", so rows land in
                ' ContactDS's Contact table instead of a new table.
                da.TableMappings.Add("Table", "Contact")
                da.Fill(ds)
            End Using
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов предприятия по основному реестру", ex)
        End Try
    End Function

    ''' <summary>
    ''' The results go into the caller's dataset rather than a return value. Fill adds the rows to
    ''' whatever ds already holds.
    ''' </summary>
    Public Shared Sub GetListInRegistry(ByVal manProcID As Guid, ByVal ds As CreditorRegistryDS)
        Dim dao As New CreditorDAO(DB.g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.SelectByDeptorEx3Command
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
            ' Any existing mappings are cleared before the result set is mapped to the
            ' CreditorRegistry table of the typed dataset.
            dao.oleDBDA.TableMappings.Clear()
            dao.oleDBDA.TableMappings.Add("Table", "CreditorRegistry")
            dao.oleDBDA.Fill(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов предприятия", ex)
        End Try
    End Sub


    Public Shared Sub GetListByQueue(ByVal manProcID As Guid, _
                                     ByVal queueNo As Byte, _
                                     ByVal part As Integer, _
                                     ByVal dt As Date, _
                                     ByVal ds As CreditorRegistryDS, _
                                     Optional ByVal isAll As Boolean = False)
        Dim dao As New CreditorDAO(DB.g_Connection)
        Try

            Select Case part
                Case 0
                    dao.oleDBDA.SelectCommand = dao.SelectByQueueCommandNoPart
                Case 3
                    dao.oleDBDA.SelectCommand = dao.SelectByQueueCommand33PartAny
                Case 1, 2, 4
                    dao.oleDBDA.SelectCommand = dao.SelectByQueueCommand3Or10PartAny
            End Select

            ' isAll strips the exact text "AND CR.root_id=CR.registry_id" from the chosen command,
            ' so every registry row is returned and not only root rows. If the command spells that
            ' condition differently, nothing is removed.
            If isAll Then
                dao.oleDBDA.SelectCommand.CommandText = dao.oleDBDA.SelectCommand.CommandText.Replace("AND CR.root_id=CR.registry_id", "")
            End If

            ' Parameters are added in the order manproc_id, queue, optional part, dt. If the
            ' provider binds them by position, this order must match the placeholders in each
            ' command.
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queueNo))

            ' @part is bound only for parts 1, 2 and 4, the parts whose shared command filters on
            ' it. Parts 0 and 3 get no @part parameter.
            If part = 1 Then
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(1))
            End If

            If part = 2 Then
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(2))
            End If

            If part = 4 Then
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(4))
            End If

            ' Only the date part of dt is bound. A value of 15:30 on some day is sent as midnight
            ' of that day.
            dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(dt.Date))
            dao.oleDBDA.TableMappings.Clear()
            dao.oleDBDA.TableMappings.Add("Table", "CreditorRegistry")
            dao.oleDBDA.Fill(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка требований кредиторов", ex)
        End Try
    End Sub

    ''' <summary>
    ''' isPost selects the correspondence columns (suffix 2) instead of the main address columns.
    ''' The main address reads its region from "_region1". When all five fields are empty the result
    ''' is an empty string. Otherwise a missing country is replaced by
    ''' Settings.Instance.DefaultCountryForContact. For example, if only the city is set, the
    ''' address is formatted with the default country and that city.
    ''' </summary>
    Private Shared Function GetCreditorAddress(ByVal credRegistry As CreditorRegistryDS.CreditorRegistryRow, ByVal isPost As Boolean) As String

        Dim s As String

        If isPost Then
            If String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_post_index2", DBCommon.DBTypeEnum.TypeString)) AndAlso _
                String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_country2", DBCommon.DBTypeEnum.TypeString)) AndAlso _
                String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_region2", DBCommon.DBTypeEnum.TypeString)) AndAlso _
                String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_city2", DBCommon.DBTypeEnum.TypeString)) AndAlso _
                String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_a_address2", DBCommon.DBTypeEnum.TypeString)) Then

                s = String.Empty
            Else

                Dim _country = DBCommon.StringDBValue(credRegistry, "_country2", DBCommon.DBTypeEnum.TypeString)
                s = GALRIRIX.AMA.Common.StringUtils.Address(DBCommon.StringDBValue(credRegistry, "_post_index2", DBCommon.DBTypeEnum.TypeString), _
                                                        IIf(String.IsNullOrEmpty(_country), GALRIRIX.AMA.Common.Settings.Instance.DefaultCountryForContact, _country), _
                                                        DBCommon.StringDBValue(credRegistry, "_region2", DBCommon.DBTypeEnum.TypeString), _
                                                            DBCommon.StringDBValue(credRegistry, "_city2", DBCommon.DBTypeEnum.TypeString), _
                                                            DBCommon.StringDBValue(credRegistry, "_a_address2", DBCommon.DBTypeEnum.TypeString), _
                                                            False)
            End If

        Else

            If String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_post_index", DBCommon.DBTypeEnum.TypeString)) AndAlso _
                 String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_country", DBCommon.DBTypeEnum.TypeString)) AndAlso _
                 String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_region1", DBCommon.DBTypeEnum.TypeString)) AndAlso _
                 String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_city", DBCommon.DBTypeEnum.TypeString)) AndAlso _
                 String.IsNullOrEmpty(DBCommon.StringDBValue(credRegistry, "_a_address", DBCommon.DBTypeEnum.TypeString)) Then

                s = String.Empty
            Else

                Dim _country = DBCommon.StringDBValue(credRegistry, "_country", DBCommon.DBTypeEnum.TypeString)
                s = GALRIRIX.AMA.Common.StringUtils.Address(DBCommon.StringDBValue(credRegistry, "_post_index", DBCommon.DBTypeEnum.TypeString), _
                                                        IIf(String.IsNullOrEmpty(_country), GALRIRIX.AMA.Common.Settings.Instance.DefaultCountryForContact, _country), _
                                                        DBCommon.StringDBValue(credRegistry, "_region1", DBCommon.DBTypeEnum.TypeString), _
                                                            DBCommon.StringDBValue(credRegistry, "_city", DBCommon.DBTypeEnum.TypeString), _
                                                            DBCommon.StringDBValue(credRegistry, "_a_address", DBCommon.DBTypeEnum.TypeString), _
                                                            False)
            End If
        End If

        Return s

    End Function

    'Инфа по кредитору для реестра

    Public Shared Function GetCreditorInfo(ByVal credRegistry As CreditorRegistryDS.CreditorRegistryRow) As IList(Of String)

        ' Root rows, where registry_id equals root_id, are assembled from raw columns. Other rows
        ' read the preformatted requisites, address, address_post, director and account columns.
        If credRegistry.registry_id = credRegistry.root_id Then
            Return GetCreditorInfoForRoot(credRegistry, Nothing, Nothing)
        End If

        Dim lst As New List(Of String)

        'Наименование:
        lst.Add(DBCommon.StringDBValue(credRegistry, "_name", DBCommon.DBTypeEnum.TypeString))

        ' Requisites are kept only for person contacts or rows with no type. Address is kept only
        ' for non-person contacts or rows with no type. So a row with a null _type gets both.
        If Not credRegistry.Is_typeNull AndAlso credRegistry._type <> DBCommon.GetGuid(DBCommon.ContactType.Person) Then
            lst.Add(String.Empty)
        Else
            'Реквизиты:
            lst.Add(DBCommon.StringDBValue(credRegistry, "requisites", DBCommon.DBTypeEnum.TypeString))
        End If

        If Not credRegistry.Is_typeNull AndAlso credRegistry._type = DBCommon.GetGuid(DBCommon.ContactType.Person) Then
            lst.Add(String.Empty)
        Else
            'Адрес:
            lst.Add(DBCommon.StringDBValue(credRegistry, "address", DBCommon.DBTypeEnum.TypeString))
        End If

        'Для корреспонденции
        lst.Add(DBCommon.StringDBValue(credRegistry, "address_post", DBCommon.DBTypeEnum.TypeString))

        'Кого извещать
        lst.Add(DBCommon.StringDBValue(credRegistry, "director", DBCommon.DBTypeEnum.TypeString))
        'Расчетный счет
        lst.Add(DBCommon.StringDBValue(credRegistry, "account", DBCommon.DBTypeEnum.TypeString))

        Return lst
    End Function

    ''' <summary>
    ''' Both paths of GetCreditorInfo add exactly six entries, which is what the
    ''' CreditorRegistryInfo constructor reads.
    ''' </summary>
    Public Shared Function GetCreditorRegistryInfo(ByVal credRegistry As CreditorRegistryDS.CreditorRegistryRow) As CreditorRegistryInfo
        Return New CreditorRegistryInfo(CreditorBO.GetCreditorInfo(credRegistry))
    End Function


    ''' <summary>
    ''' Builds the six fields in order: name, requisites, address, contacts, director, account.
    ''' Queue 100 changes several of them. It uses the OGRN as requisites for non-person contacts,
    ''' keeps the address even for persons, drops phone and fax, and adds email.
    ''' </summary>
    Public Shared Function GetCreditorInfoForRoot(ByVal credRegistry As CreditorRegistryDS.CreditorRegistryRow, Optional creditor As ContactDS.ContactRow = Nothing, Optional tr As IDbTransaction = Nothing) As IList(Of String)

        Dim ls As New List(Of String)

        'Наименование:
        If credRegistry.Is_nameNull Then
            ls.Add(String.Empty)
        Else
            ls.Add(credRegistry._name)
        End If

        ' And and AndAlso share precedence and are evaluated left to right, so this reads as
        ' (queue=100 And type not null) AndAlso type is not Person.
        If credRegistry.queue = 100 And Not credRegistry.Is_typeNull AndAlso credRegistry._type <> DBCommon.GetGuid(DBCommon.ContactType.Person) Then
            ls.Add(If(credRegistry.Is_ogrnNull, String.Empty, credRegistry._ogrn))
        ElseIf Not credRegistry.Is_typeNull AndAlso credRegistry._type <> DBCommon.GetGuid(DBCommon.ContactType.Person) OrElse (credRegistry.Is_passport_seriesNull AndAlso credRegistry.Is_passport_numberNull AndAlso credRegistry.Is_passport_givenNull) Then
            ls.Add(String.Empty)
        Else
            Dim s As String = String.Empty
            If Not credRegistry.Is_passport_seriesNull Then
                s &= "серия " & credRegistry._passport_series & ", "
            End If
            If Not credRegistry.Is_passport_numberNull Then
                s &= "номер " & credRegistry._passport_number & ", "
            End If
            If Not credRegistry.Is_passport_givenNull Then
                s &= "выдан " & credRegistry._passport_given & ", "
            End If
            ' The trim removes only the trailing ", " left by the last part. For example, series
            ' 1234 and number 567890 with no issuer give "серия 1234, номер 567890".
            s = s.TrimEnd(New Char() {","c, " "c})
            ls.Add(s)


        End If

        'Адрес

        'Для физ.лиц адрес не берем
        If credRegistry.queue <> 100 AndAlso Not credRegistry.Is_typeNull AndAlso credRegistry._type = DBCommon.GetGuid(DBCommon.ContactType.Person) Then
            ls.Add(String.Empty)
        Else
            'Адрес получаем из основной работы с кредиторами (по адресам)
            ls.Add(GetCreditorAddress(credRegistry, False))
        End If

        'Для корреспонденции и контактные данные
        Dim strAddress_post As New StringBuilder

        'Добавляем ПОЧТОВЫЙ адрес
        strAddress_post.Append(GetCreditorAddress(credRegistry, True))

        ' Phone and fax are added only outside queue 100. Given phone 111, celphone 222 and fax
        ' 333, the text appended to the postal address is " Тел. 111, 222 Факс 333".
        If credRegistry.queue <> 100 Then
            'Добавляем к нему контактные данные
            If (Not credRegistry.Is_phoneNull AndAlso Not String.IsNullOrEmpty(credRegistry._phone)) OrElse _
                (Not credRegistry.Is_celphoneNull AndAlso Not String.IsNullOrEmpty(credRegistry._celphone)) Then

                strAddress_post.Append(" Тел. ")

                If Not credRegistry.Is_phoneNull Then
                    strAddress_post.Append(credRegistry._phone)
                End If

                If Not credRegistry.Is_celphoneNull AndAlso Not String.IsNullOrEmpty(credRegistry._celphone) Then
                    ' The separator is written only when a non-empty phone was written before it.
                    ' An empty phone followed by a mobile number yields " Тел. 222".
                    If (Not credRegistry.Is_phoneNull AndAlso Not String.IsNullOrEmpty(credRegistry._phone)) Then strAddress_post.Append(", ")
                    strAddress_post.Append(credRegistry._celphone)
                End If
            End If

            If Not credRegistry.Is_faxNull AndAlso Not String.IsNullOrEmpty(credRegistry._fax) Then
                strAddress_post.AppendFormat(" Факс {0}", credRegistry._fax)
            End If
        End If

        'Добавляем email
        If credRegistry.queue = 100 AndAlso Not credRegistry.Is_emailNull Then
            If strAddress_post.Length > 0 And Not String.IsNullOrEmpty(credRegistry._email) Then strAddress_post.Append(", ")
            strAddress_post.Append(credRegistry._email)
        End If

        ' Trailing spaces and commas are trimmed. Leading text, such as the space before "Тел."
        ' when there is no postal address, is kept.
        ls.Add(strAddress_post.ToString.TrimEnd(New Char() {" "c, ","c}))

        'Кого извещать
        If credRegistry.Is_directorNull Then
            ls.Add(String.Empty)
        Else
            ls.Add(credRegistry._director)
        End If

        'Расчетный счет
        ls.Add(CreditorBO.GetCreditorBankPropsFull(credRegistry))

        Return ls

    End Function

    ''' <summary>
    ''' A Nothing row gives an empty string. Unstructured bank data is returned as the single
    ''' requisites column. Structured data is joined from parts, each skipped when null or empty.
    ''' For example, account 40 in bank B, branch F, with settlement 1, correspondent 2 and BIK 3,
    ''' gives "л/с 40 в B, F, р/с 1, к/с 2, БИК 3".
    ''' </summary>
    Public Shared Function GetCreditorBankPropsFull(row As CreditorRegistryDS.CreditorRegistryRow) As String

        If row IsNot Nothing Then
            Dim sb As New StringBuilder
            If row.creditor_bank_is_structured = False Then
                If Not row.Iscreditor_bank_requisitesNull Then
                    sb.Append(row.creditor_bank_requisites)
                End If
            Else
                ' The personal account uses a trimmed length test, so a whitespace-only value is
                ' skipped. The other parts are tested with IsNullOrEmpty only.
                If Not row.Iscreditor_bank_licschetNull AndAlso row.creditor_bank_licschet.Trim.Length > 0 Then
                    sb.Append("л/с " + row.creditor_bank_licschet + " в ")
                End If
                If Not row.Iscreditor_bank_nameNull AndAlso Not String.IsNullOrEmpty(row.creditor_bank_name) Then
                    sb.Append(row.creditor_bank_name)
                End If
                If Not row.Iscreditor_bank_branch_nameNull AndAlso Not String.IsNullOrEmpty(row.creditor_bank_branch_name) Then
                    ' The branch gets a leading comma only when a bank name was written before it.
                    If Not row.Iscreditor_bank_nameNull AndAlso Not String.IsNullOrEmpty(row.creditor_bank_name) Then
                        sb.Append(", " + row.creditor_bank_branch_name)
                    Else
                        sb.Append(row.creditor_bank_branch_name)
                    End If

                End If
                If Not row.Iscreditor_bank_schetNull AndAlso Not String.IsNullOrEmpty(row.creditor_bank_schet) Then
                    sb.Append(", р/с " + row.creditor_bank_schet)
                End If
                If Not row.Iscreditor_bank_korrschetNull AndAlso Not String.IsNullOrEmpty(row.creditor_bank_korrschet) Then
                    sb.Append(", к/с " + row.creditor_bank_korrschet)
                End If
                If Not row.Iscreditor_bank_bikNull AndAlso Not String.IsNullOrEmpty(row.creditor_bank_bik) Then
                    sb.Append(", БИК " + row.creditor_bank_bik)
                End If

            End If
            Return sb.ToString
        Else
            Return String.Empty
        End If
    End Function

End Class

''' <summary>
''' Holds one registry entry's six text fields by name.
''' </summary>
Public Class CreditorRegistryInfo

    Public Name, Requisites, Address, AddressPost, Director, Account As String

    ''' <summary>
    ''' Reads items 0 to 5 by position, so the list must have at least six items, in the order that
    ''' GetCreditorInfo produces them.
    ''' </summary>
    Public Sub New(ByVal lst As IList(Of String))
        Name = lst(0)
        Requisites = lst(1)
        Address = lst(2)
        AddressPost = lst(3)
        Director = lst(4)
        Account = lst(5)
    End Sub


End Class
End Namespace
