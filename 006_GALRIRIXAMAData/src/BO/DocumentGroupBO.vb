' Holds fixed arrays of group ids, three of which DocumentBO.GetAssemblyTypeByDocumentGroup uses
' to classify documents. It also reads the document groups through DocumentGroupDAO.
' GetGroupIdByName loads every group and scans the rows in memory.
Imports System.Runtime.CompilerServices

Namespace BO

Public Class DocumentGroupBO

    Shared _opLog As log4net.ILog = Common.OptimizationLog.Log

    ''' <summary>
    ''' These are public shared arrays, so changing their contents at run time changes how
    ''' GetAssemblyTypeByDocumentGroup classifies documents.
    ''' </summary>
    Public Shared DocumentsOnBuildings As Guid() = {New Guid("{0000000E-0000-0000-0000-000000000000}"), New Guid("{0000000F-0000-0000-0000-000000000000}")}

    Public Shared DocumentsOnCommCreditors As Guid() = {New Guid("{00000011-0000-0000-0000-000000000000}")}
    Public Shared DocumentsOnWorkerCreditors As Guid() = {New Guid("{00000010-0000-0000-0000-000000000000}")}

    Public Shared DocumentOnAssembly As Guid() = {New Guid("{0000000A-0000-0000-0000-000000000000}"), New Guid("{0000000D-0000-0000-0000-000000000000}")}

    Public Shared Function GetAll() As DocumentGroupDS
        Try
            Dim DAO As New DAO.DocumentGroupDAO(DB.g_Connection)
            Dim DS As New DocumentGroupDS
            DAO.oleDBDA.SelectCommand = DAO.SelectAllCommand
            DAO.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп документов", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the id of the first group whose name equals Name, or Guid.Empty when none matches;
    ''' each call reloads every group from the database.
    ''' </summary>
    Public Shared Function GetGroupIdByName(ByVal Name As String) As Guid
        Dim groups As DocumentGroupDS = GetAll()
        For Each Row As DocumentGroupDS.DocumentGroupRow In groups.DocumentGroup.Rows
            If Row.name = Name Then
                Return Row.documentgroup_id
            End If
        Next
        Return Guid.Empty
    End Function
 
End Class

End Namespace
