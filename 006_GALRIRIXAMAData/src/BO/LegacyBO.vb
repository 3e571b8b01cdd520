' Reports which clients are connected to the application's database and how many, and offers Jet
' maintenance helpers for reclaimable space and compaction. GetActiveUserList picks the source by
' connection type. On Access on a terminal machine it reads stored session records. On Access
' otherwise it reads a provider-specific schema rowset through ADO. Any other connection queries
' pg_stat_activity on PostgreSQL. The ADO objects are late-bound COM objects, each opened and
' closed within one call, and GetActiveUserCount reduces whichever list was built to its key
' count.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Data.BO.DBCommon
Imports GALRIRIX.AMA.Data.BO.OracleCommon
Imports System.Text
Imports GALRIRIX.Probili.Library

Namespace BO
    Public Class LegacyBO
        ''' <summary>
        ''' Caches the terminal check: Nothing until IsTerminal first runs, after which the computed
        ''' value is reused for the rest of the application's run.
        ''' </summary>
        Private Shared _isTerminal As Boolean? = Nothing

        Public Shared Function GetReclaimedSpaceAmount() As Double
            Try
                Dim adoconnection = CreateObject("ADODB.Connection")
                adoconnection.Open(DB.GetMAConnectionString(Nothing, Nothing))
                Try
                    ' The provider property is divided twice by 1024 to give megabytes, so
                    ' 3,145,728 becomes 3.0. Any failure, including a failed open, yields 0 from
                    ' the outer Catch.
                    Return adoconnection.Properties("Jet OLEDB:Compact Reclaimed Space Amount").Value / 1024 / 1024
                Finally
                    adoconnection.Close()
                    adoconnection = Nothing
                End Try
            Catch
                Return 0
            End Try
        End Function

        Public Shared Sub CompactDatabase(SrcFilePath As String, DestFilePath As String)
            ' The late-bound JRO engine compacts the source file into a new destination file.
            ' Nothing is caught here, so failures reach the caller.
            Dim compactor = CreateObject("JRO.JetEngine")
            Dim srcConnect As String = DB.GetCompactConnectionString(SrcFilePath, Nothing)
            Dim destConnect As String = DB.GetCompactConnectionString(DestFilePath, Nothing)
            compactor.CompactDatabase(srcConnect, destConnect)
        End Sub

        Private Shared ReadOnly Property IsTerminal As Boolean
            Get
                If Not (_isTerminal.HasValue) Then
                    Dim ver = GALRIRIX.AMA.Common.WinVersion.GetWindowsVersion()
                    ' Any Windows version code other than 7, 9, 10 or 11 counts as terminal. The
                    ' next line forces True on a server edition whatever the code.
                    _isTerminal = (ver <> 7) And (ver <> 9) And (ver <> 10) And (ver <> 11)

                    _isTerminal = If(GALRIRIX.AMA.Common.WinVersion.IsServer(), True, _isTerminal)
                End If

                Return _isTerminal
            End Get
        End Property

        ''' <summary>
        ''' Builds one key per distinct PC and user pair from the stored session records, as "PC
        ''' (user)" with value 1. Repeated pairs are skipped, so two sessions of one user on one PC
        ''' appear once.
        ''' </summary>
        Private Shared Function CalculateWorkOnTerminal() As SortedList

            Dim list = New SortedList
            'проверяем, запущена ли на терминале единственная запись в базе пользователей и если запущена, то прописываем имя пользователя.
            Dim mData = PrivateDataStorage.readSessionAccessDB()
            Dim users = New Dictionary(Of String, String())
            For Each sessionAccess In mData
                Dim key = String.Format("{0} ({1})", sessionAccess.pc_name, sessionAccess.user_name)
                If Not list.Contains(key) Then
                    list.Add(key, 1)
                End If
            Next
            Return list
        End Function

        Public Shared Function GetActiveUserList() As SortedList
            Dim res As SortedList
            Dim list = New SortedList
            If (DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.MsAccess) Then
                ' On terminal machines the session records are tried first. If reading them
                ' throws, the exception is swallowed and control falls through to the ADO query
                ' below.
                If IsTerminal Then
                    Try
                        res = CalculateWorkOnTerminal()
                        Return res
                    Catch ex As Exception

                    End Try
                End If

                UserAccessLevelNames()
                list = GetMAUser()
            Else
                list = GetPGUser()
            End If
            res = list
            Return res
        End Function

        Public Shared Function GetMAUser() As SortedList
            Dim list As New SortedList
            Try
                Dim adoconnection = CreateObject("ADODB.Connection")

                adoconnection.Open(DB.GetMAConnectionString(Nothing, Nothing))

                Try
                    ' Field 0 of each schema row becomes the key. Its text is cut at the first NUL
                    ' by ComString2String, and a DBNull field becomes an empty key.
                    Dim adors = adoconnection.OpenSchema(-1, Reflection.Missing.Value, "{947bb102-5d43-11d1-bdbf-00c04fb92675}")

                    Try
                        Dim login As String
                        Dim opersname As String
                        While (Not adors.EOF)
                            If IsDBNull(adors.Fields(0)) Then
                                login = String.Empty
                            Else
                                login = ComString2String(adors.Fields(0).Value)
                            End If

                            If IsDBNull(adors.Fields(1)) Then
                                opersname = String.Empty
                            Else
                                opersname = ComString2String(adors.Fields(1).Value)
                            End If

                            ' Counts rows per key, so a name appearing three times maps to 3.
                            If Not list.ContainsKey(login) Then
                                list.Add(login, 1)
                            Else
                                list(login) = list(login) + 1
                            End If
                            adors.MoveNext()
                        End While

                        ' Lowers the count under this machine's own name by one. The key is kept
                        ' even at zero, so GetActiveUserCount still counts it.
                        If list.ContainsKey(Environment.MachineName) Then
                            list(Environment.MachineName) = list(Environment.MachineName) - 1
                        End If

                    Finally
                        adors.Close()
                        adors = Nothing
                    End Try

                Finally
                    adoconnection.Close()
                    adoconnection = Nothing
                    GC.Collect()
                End Try

            Catch e As Exception
            End Try

            Return list
        End Function

        Public Shared Function GetPGUser() As SortedList
            Dim list As New SortedList
            Dim da As IDbDataAdapter = New Npgsql.NpgsqlDataAdapter
            Dim ds As DataSet = New DataSet

            ' With no open shared connection an empty list is returned without querying.
            If (DB.g_Connection Is Nothing OrElse DB.g_Connection.State <> ConnectionState.Open) Then Return list

            Using cmd As IDbCommand = DB.g_Connection.CreateCommand
                cmd.CommandText = "SELECT client_addr,application_name,pid FROM pg_stat_activity WHERE datname=  @datname"
                Dim param As IDbDataParameter = cmd.CreateParameter
                param.DbType = DbType.String
                param.ParameterName = "@datname"
                param.Value = AMA.Common.Settings.Instance.PGDBName
                cmd.Parameters.Add(param)

                da.SelectCommand = cmd
                da.Fill(ds)

                ' An empty result or a row with fewer than three columns returns the empty list
                ' before the loop.
                If ds.Tables(0).Rows.Count <= 0 Then Return list
                If ds.Tables(0).Rows(0).ItemArray.Length < 3 Then Return list

                For Each r As DataRow In ds.Tables(0).Rows
                    ' Only sessions whose application name starts with "AMA" are listed. Each is
                    ' keyed as "client_addr(pid)" with the pid as the value, e.g.
                    ' "client_addr(4312)".
                    If CStr(r.ItemArray(1)).StartsWith("AMA") Then
                        list.Add(String.Format("{0}({1})", r.ItemArray(0), r.ItemArray(2)), r.ItemArray(2))
                    End If
                Next
            End Using
            Return list
        End Function

        Public Shared Function GetActiveUserCount() As Integer
            Try
                Dim list = GetActiveUserList()
                ' Counts keys, not sessions: the per-key counts from GetMAUser are ignored here,
                ' and any exception yields 0.
                Return list.Keys.Count
            Catch e As Exception
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Copies characters up to the first Chr(0), so "PC1" &amp; Chr(0) &amp; "junk" gives
        ''' "PC1". A string without a NUL is returned whole.
        ''' </summary>
        Private Shared Function ComString2String(ByVal ComStr As String) As String
            Dim List = New StringBuilder()

            For i As Integer = 0 To ComStr.Length - 1
                If Asc(ComStr(i)) = 0 Then
                    Exit For
                End If
                List.Append(ComStr(i))
            Next
            Return List.ToString()
        End Function

    End Class
End Namespace
