Imports GALRIRIX.AMA.Common
Imports AMA.NameDeclension.Core
Imports GALRIRIX.AMA.Domain
Imports System.IO
Imports System.Text.RegularExpressions

Namespace BO
    ''' <summary>
    ''' Loads the controlling persons of one procedure and shapes each into a request record with
    ''' names, declensions, addresses and control periods.
    ''' </summary>
    Public Class ControlPersonBO

        ''' <summary>
        ''' Returns an ArrayList of ПакетЗапросовДанныеОКДЛ, one per ControlPersonContact row; the
        ''' list is empty when the procedure has no controlling persons.
        ''' </summary>
        Public Shared Function GetControlPersonInfo(manprocId As Guid) As Object
            Dim ds As ControlPersonDS = GetAllWithContacts(manprocId)
            Dim result As New ArrayList()
            For Each controlPersonContactRow As ControlPersonDS.ControlPersonContactRow In ds.ControlPersonContact
                Dim row = GetControlPersonInfoByRow(controlPersonContactRow)
                result.Add(row)
            Next controlPersonContactRow
            Return result
        End Function

        ''' <summary>
        ''' Null dates become empty strings; all other dates are formatted as dd.MM.yyyy.
        ''' </summary>
        Private Shared Function GetControlPersonInfoByRow(row As ControlPersonDS.ControlPersonContactRow) As Domain.ControlPerson.ПакетЗапросовДанныеОКДЛ
            Dim dateFormatStr As String = "dd.MM.yyyy"
            Dim dateStart = String.Empty
            If (Not row.Isstart_control_dateNull) Then
                dateStart = row.start_control_date.ToString(dateFormatStr)
            End If
            Dim dateFinish = String.Empty
            If (Not row.Isfinish_control_dateNull) Then
                dateFinish = row.finish_control_date.ToString(dateFormatStr)
            End If
            Dim dateBirthday = String.Empty
            If (Not row.IsbirthdayNull) Then
                dateBirthday = row.birthday.ToString(dateFormatStr)
            End If

            ' Only the Person contact type is handled as an individual; every other type takes the
            ' organization branch.
            Dim isPerson As Boolean = (row.type_id = DBCommon.GetGuid(DBCommon.ContactType.Person))
            Dim fullname = String.Empty
            Dim shortname = String.Empty
            Dim roditelnoe = String.Empty
            Dim dativnoe = String.Empty
            If (isPerson) Then
                fullname = StringUtils.FullName(row.firstname, row.middlename, row.lastname)
                shortname = StringUtils.ShortName(row.firstname, row.middlename, row.lastname)
                ' Declension is applied to the short form (surname with initials), not to the full
                ' name.
                roditelnoe = Global.AMA.NameDeclension.Core.MorpherDeclension.ExclusionWordsName.GetFIOToPadezh(shortname, Domain.Declension.Padezh.RoditelnoePadej, Not row.sex)
                dativnoe = Global.AMA.NameDeclension.Core.MorpherDeclension.ExclusionWordsName.GetFIOToPadezh(shortname, Domain.Declension.Padezh.DativnoePadej, Not row.sex)
            Else
                ' For organizations the full name is stored in lastname.
                fullname = row.lastname
                shortname = StringUtils.GetOrganizationShortName(row.lastname)
                roditelnoe = StringUtils.GetTextToPadezh(shortname, Domain.Declension.Padezh.RoditelnoePadej)
                dativnoe = StringUtils.GetTextToPadezh(shortname, Domain.Declension.Padezh.DativnoePadej)
            End If

            ' Periods come from the free-text changelog column; lines that cannot be parsed
            ' contribute nothing.
            Dim listPeriods = GetControlPersonControlsInfo(row.control_types_changelog)
            Dim списокВидовКонтроля As New List(Of Domain.ControlPerson.ПакетЗапросовСвВидКонтроля)
            For Each lp As Domain.ControlPerson.ControlPersonChangeLogInfo In listPeriods
                Dim newRow As New Domain.ControlPerson.ПакетЗапросовСвВидКонтроля()
                newRow.датаНачалаПериода = lp.StartControlDate.ToString("dd.MM.yyyy")
                ' An open-ended period gets an empty finish date.
                newRow.датаОкончанияПериода = If(lp.FinishControlDate Is Nothing, "", lp.FinishControlDate.Value.ToString("dd.MM.yyyy"))
                newRow.видКонтроля = lp.ControlTypeName
                newRow.видКонтроляТворитПадеж = lp.ControlTypeNameTP
                списокВидовКонтроля.Add(newRow)
            Next

            Dim res As New Domain.ControlPerson.ПакетЗапросовДанныеОКДЛ()
            res.id = row.control_person_id
            res.фамилия = row.lastname
            res.имя = row.firstname
            res.отчество = row.middlename
            res.полноеИмя = fullname
            res.сокрИмяРодПадеж = roditelnoe
            res.сокрИмяДатПадеж = dativnoe
            res.сокрИмя = shortname
            res.датаНачалаКонтроля = dateStart
            res.датаОкончанияКонтроля = dateFinish
            res.физЛицо = isPerson
            res.датаРождения = dateBirthday
            res.паспортСерия = row.passport_series
            res.паспортНомер = row.passport_number
            ' The issue date is embedded in passport_given, so it is cut out of the issuer text.
            ' For example, "Issued by X 01.02.2003" gives issuer "Issued by X" and date
            ' "01.02.2003".
            res.паспортВыдан = Regex.Replace(row.passport_given, "\d\d\.\d\d\.\d\d\d\d", String.Empty).Trim()
            ' Takes the first dd.MM.yyyy found; Match.Value is an empty string when there is none.
            res.паспортДатаВыдачи = Regex.Match(row.passport_given, "\d\d\.\d\d\.\d\d\d\d").Value
            res.видКонтроля = row.control_type.ToLower()
            ' Declined first and lowercased afterwards.
            res.видКонтроляТворитПадеж = StringUtils.GetTextToPadezh(row.control_type, Domain.Declension.Padezh.TvoritelnyjPadej).ToLower()
            res.инн = row.inn
            res.снилс = row.snils
            res.огрн = row.ogrn
            res.пол = row.sex
            res.адрес.индекс = row.post_index
            res.адрес.регион = row.region1
            res.адрес.город = row.city
            res.адрес.внутреннийАдрес = row.a_address
            res.адрес.полныйАдрес = StringUtils.Address(row.post_index, row.region1, row.city, row.a_address, StringUtils.AddressForm.Short)
            ' Region codes are nullable and are left as Nothing when absent.
            If (Not row.Isid_regionNull) Then
                res.адрес.кодРегиона = row.id_region
            Else
                res.адрес.кодРегиона = Nothing
            End If

            res.адресПочтовыхУведомлений.индекс = row.post_index2
            res.адресПочтовыхУведомлений.регион = row.region2
            res.адресПочтовыхУведомлений.город = row.city2
            res.адресПочтовыхУведомлений.внутреннийАдрес = row.a_address2
            res.адресПочтовыхУведомлений.полныйАдрес = StringUtils.Address(row.post_index2, row.region2, row.city2, row.a_address2, StringUtils.AddressForm.Short)
            If (Not row.Isid_region_postalNull) Then
                res.адресПочтовыхУведомлений.кодРегиона = row.id_region_postal
            Else
                res.адресПочтовыхУведомлений.кодРегиона = Nothing
            End If
            res.списокВидовКонтроля = списокВидовКонтроля
            Return res
        End Function

        ''' <summary>
        ''' Any failure is rethrown as BOException with the original exception inside.
        ''' </summary>
        Private Shared Function GetAllWithContacts(manprocId As Guid) As ControlPersonDS
            Dim sql As New Text.StringBuilder()
            sql.Append("SELECT CP.control_person_id, C.contact_id, C.lastname, C.firstname, ")
            sql.Append("C.middlename, C.inn, CP.snils, ")
            sql.Append("C.post_index, C.region1, C.city, ")
            sql.Append("C.a_address, C.type_id, CP.birthday, ")
            sql.Append("C.passport_series, C.passport_number, ")
            sql.Append("C.passport_given, C.sex, C.post_index2, C.region2, ")
            sql.Append("C.city2, C.a_address2, C.id_region, C.id_region_postal, ")
            sql.Append("CP.control_type, CP.start_control_date, ")
            sql.Append("CP.finish_control_date, CP.items_data, C.ogrn, CP.control_types_changelog ")
            sql.Append("FROM ControlPerson CP ")
            sql.Append("INNER JOIN Contact C ON C.contact_id = CP.contact_id ")
            sql.Append("WHERE CP.manproc_id = @manproc_id")
            Dim conn As IDbConnection = DB.g_Connection
            Try
                Using cmd As IDbCommand = conn.CreateCommand()
                    cmd.CommandText = sql.ToString()
                    cmd.AddWithValue("@manproc_id", manprocId)
                    Dim da As IDbDataAdapter = DbCommandExtension.GetAdapter(conn)
                    ' Without this mapping Fill would create a separate table named "Table" and
                    ' leave the typed ControlPersonContact table empty.
                    da.TableMappings.Add("Table", "ControlPersonContact")
                    da.SelectCommand = cmd
                    Dim ds As New ControlPersonDS()
                    da.Fill(ds)
                    Return ds
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении КДЛ по процедуре", ex)
            End Try
        End Function

        ''' <summary>
        ''' Returns "procedure name, short procedure type" for every procedure where the contact is
        ''' a controlling person.
        ''' </summary>
        Public Shared Function GetProcedureNames(contactId As Guid) As IEnumerable(Of String)
            ' The placeholder is positional, so the value is bound by order and not by the
            ' parameter name.
            Dim sql = "SELECT MP.name AS name, MP.procedure_id AS procedure_id " &
                    "FROM ControlPerson CP " &
                    "INNER JOIN (SELECT * FROM ManagerProcedure MP LEFT JOIN Deptor D ON MP.deptor_id = D.deptor_id) MP ON CP.manproc_id = MP.manproc_id " &
                    "WHERE CP.contact_id=?"

            Try
                Using cmd As IDbCommand = DB.g_Connection.CreateCommand
                    cmd.CommandText = sql
                    cmd.AddWithValue("@contact_id", contactId)
                    Using reader = cmd.ExecuteReader()

                    Dim names As New List(Of String)()
                    Do While reader.Read()
                        Dim procedureId As Object = reader("procedure_id")
                        ' A missing procedure_id is replaced with an empty Guid before the type
                        ' lookup.
                        Dim name = DBCommon.GetShortCurrentProcedureName(DBCommon.GetProcedureType(If(procedureId Is Nothing OrElse IsDBNull(procedureId), New Guid(), CType(procedureId, Guid)), Nothing))
                        Dim res = reader("name")

                        names.Add(res + ", " + name)
                    Loop
                    reader.Close()
                    Return names
                    End Using
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении названия процедуры по контрагенту КДЛ", ex)
            End Try
        End Function

        ''' <summary>
        ''' Parses lines of the form "С dd.MM.yyyy г. по dd.MM.yyyy г. &lt;type&gt;" or "С
        ''' dd.MM.yyyy г. по настоящее время &lt;type&gt;". Null or empty input yields an empty
        ''' list.
        ''' </summary>
        Public Shared Function GetControlPersonControlsInfo(controlsInfoStr As String) As List(Of Domain.ControlPerson.ControlPersonChangeLogInfo)

            Dim listPeriods As New List(Of Domain.ControlPerson.ControlPersonChangeLogInfo)

            If String.IsNullOrEmpty(controlsInfoStr) Then
                Return listPeriods
            End If

            Dim sbResult As New Text.StringBuilder()

            Using reader As New StringReader(controlsInfoStr)
                Dim line As String = String.Empty
                ' The range pattern is tried first because the single-date pattern also matches
                ' the start of a range line.
                Dim patternRangeOfDates As String = "С [0-3]\d\.(0\d|1[0-2])\.\d{4}\s*г\. по [0-3]\d.(0\d|1[0-2])\.\d{4}\s*г\."
                Dim patternSingleDate As String = "С [0-3]\d\.(0\d|1[0-2])\.\d{4}\s*г\. (по настоящее время)*"
                Dim patternDate = "[0-3]\d\.(0\d|1[0-2])\.\d{4}"

                Do While reader.Peek <> -1
                    line = reader.ReadLine()
                    Dim row As New Domain.ControlPerson.ControlPersonChangeLogInfo()

                    Dim dateStartStr As String = ""
                    Dim dateEndStr As String = ""
                    Dim controlName As String = ""

                    Dim matches = Regex.Matches(line, patternRangeOfDates)
                    If matches.Count > 0 Then
                        Dim dateMatches = Regex.Matches(matches(0).Value, patternDate)
                        ' A range line must yield exactly two dates; otherwise it is skipped.
                        If dateMatches.Count = 2 Then
                            dateStartStr = dateMatches.Item(0).Value
                            dateEndStr = dateMatches.Item(1).Value
                        Else
                            Continue Do
                        End If
                    Else
                        matches = Regex.Matches(line, patternSingleDate)
                        If matches.Count > 0 Then
                            Dim dateMatches = Regex.Matches(matches(0).Value, patternDate)
                            ' A single-date line must yield exactly one date; otherwise it is
                            ' skipped.
                            If dateMatches.Count = 1 Then
                                dateStartStr = dateMatches.Item(0).Value
                            Else
                                Continue Do
                            End If
                        End If
                    End If
                    ' The control type is whatever follows the last "dd.MM.yyyy г." (plus any "по
                    ' настоящее время"). For example, "С 01.02.2020 г. по 03.04.2021 г. Директор"
                    ' gives "Директор".
                    If matches.Count > 0 Then
                        Dim dateMatches = Regex.Matches(line, String.Format("{0}\s*г\. (по настоящее время)*", patternDate))
                        Dim lastDateWithYear = dateMatches(dateMatches.Count - 1)
                        Dim index As Integer = lastDateWithYear.Index + lastDateWithYear.Length
                        controlName = line.Substring(index).Trim()
                        row.ControlTypeName = controlName
                        controlName = StringUtils.GetTextToPadezh(controlName, Domain.Declension.Padezh.TvoritelnyjPadej)
                        row.ControlTypeNameTP = controlName
                    End If

                    Dim dateStart As Date = Date.MinValue
                    ' TryParse uses the current culture, so day-first dates are read correctly
                    ' only under a culture that orders day before month. A line whose start date
                    ' does not parse is dropped.
                    If Date.TryParse(dateStartStr, dateStart) Then
                        row.StartControlDate = dateStart
                        Dim dateEnd As Date = Date.MinValue
                        If Not String.IsNullOrEmpty(dateEndStr) Then
                            If Date.TryParse(dateEndStr, dateEnd) Then
                                row.FinishControlDate = dateEnd
                            Else
                                ' A present but unparseable end date drops the whole line.
                                Continue Do
                            End If
                        End If

                        ' Lines with dates but no control type are not added.
                        If Not String.IsNullOrEmpty(controlName) Then
                            listPeriods.Add(row)
                        End If

                    End If
                Loop
            End Using

            ' Descending on HasValue puts closed periods before open-ended ones; within each
            ' group, periods are ordered by start date ascending.
            Return listPeriods.OrderByDescending(Function(item) item.FinishControlDate.HasValue).ThenBy(Function(item) item.StartControlDate).ToList()
        End Function
    End Class
End Namespace
