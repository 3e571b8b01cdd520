' Reads document parameters by joining DocumentParams to Params through commands built at
' construction. GetBySetQuery instead appends a caller-supplied condition to SelectSetQuery, binds
' the document id and fills a new ParamsDS, wrapping any failure in a DAOException.
Imports System.Data

Namespace DAO
    ''' <summary>
    ''' Класс доступа к параметрам
    ''' </summary>
    Public Class ParamDAO
        Inherits BaseDAO

        Public SelectByParamIDCommand As IDbCommand

        Public SelectCountCommand As IDbCommand
        Public SelectSetCommand As IDbCommand

        ''' <summary>
        ''' Ends with WHERE, so the appended text must be a complete condition; the document id is
        ''' echoed back as a constant column on every row.
        ''' </summary>
        Public Const SelectSetQuery As String = _
            "SELECT @document_id as document_id, name, type, datasource, dataname, param_id, visible FROM Params WHERE "

        Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            oleDBDA.TableMappings.Add("Table", "Params")

            SelectCommand = CreateDbCommand("SELECT DP.document_id,P.name,P.type,P.datasource,P.dataname,P.param_id,DP.parent_id,DP.parent_action_id,P.visible FROM DocumentParams DP,Params P WHERE DP.param_id = P.param_id AND document_id = @document_id")
            SelectCountCommand = CreateDbCommand("SELECT COUNT(*) FROM DocumentParams WHERE document_id=@document_id")
            SelectAllCommand = CreateDbCommand("SELECT DP.document_id,P.name,P.type,P.datasource,P.dataname,P.param_id,DP.parent_id,DP.parent_action_id,P.visible FROM DocumentParams DP,Params P WHERE DP.param_id = P.param_id")
            SelectByParamIDCommand = CreateDbCommand("SELECT param_id, type, datasource, dataname FROM Params WHERE param_id = @param_id")

            DeleteAllCommand = CreateDbCommand("DELETE FROM DocumentParams")
        End Sub

        Public Function GetBySetQuery(ByVal documentID As Guid, ByVal setQuery As String) As ParamsDS
            Try
                Dim result As New ParamsDS
                ' A new command replaces SelectSetCommand on each call and also becomes the
                ' adapter's select command.
                SelectSetCommand = Me.CreateDbCommand(SelectSetQuery & setQuery)
                oleDBDA.SelectCommand = SelectSetCommand
                oleDBDA.SelectCommand.AddWithValue("@document_id", DBCommon.DBValue(documentID))
                oleDBDA.Fill(result)
                Return result
            Catch ex As Exception
                Throw New DAOException("Ошибка при получении списка параметров", ex)
            End Try
        End Function

    End Class
End Namespace
