''' <summary>
''' LuceneObserver is a single shared event hub: code that changes data calls Update or Delete on
''' Instance, and every subscriber to DataUpdateEvent or DataDeleteEvent is called synchronously on
''' the caller's thread. The Update overloads turn one row, a row collection or a whole table into a
''' List(Of DataRow) and wrap it in UpdateEventArgs, while Delete wraps one or many Guids in
''' DeleteEventArgs. A str tag travels with each event.
''' </summary>
Public Class LuceneObserver
    ''' <summary>
    '''     The Singleton instance.
    ''' </summary>
    Public Shared ReadOnly Instance As New LuceneObserver

    Public Event DataUpdateEvent(ByVal sender As Object, ByVal e As UpdateEventArgs)


    Public Event DataDeleteEvent(ByVal sender As Object, ByVal e As DeleteEventArgs)

    Public Sub Update(ByVal rows As List(Of DataRow), ByVal str As String)
        RaiseEvent DataUpdateEvent(Me, New UpdateEventArgs(rows, str))
    End Sub

    Public Sub Update(ByVal row As DataRow, ByVal str As String)
        ' A Nothing row, collection or table raises no event, but the List overload above raises
        ' even for Nothing.
        If row IsNot Nothing Then
            Dim rows As New List(Of DataRow)
            rows.Add(row)
            RaiseEvent DataUpdateEvent(Me, New UpdateEventArgs(rows, str))
        End If
    End Sub

    Public Sub Update(ByVal rows As DataRowCollection, ByVal str As String)
        If rows IsNot Nothing Then
            ' Copies the collection's current rows into a new list, so later changes to the table
            ' do not alter the event data.
            Update(rows.Cast(Of DataRow).ToList, str)
        End If
    End Sub


    Public Sub Update(ByVal table As DataTable, ByVal str As String)
        If table IsNot Nothing Then
            Update(table.Rows, str)
        End If
    End Sub

    Public Sub Delete(ByVal id As Guid, ByVal str As String)
        RaiseEvent DataDeleteEvent(Me, New DeleteEventArgs(id, str))
    End Sub

    Public Sub Delete(ByVal guids As Guid(), ByVal str As String)
        ' The array is copied into a new list; a Nothing array makes the List constructor throw
        ' ArgumentNullException.
        RaiseEvent DataDeleteEvent(Me, New DeleteEventArgs(New List(Of Guid)(guids), str))
    End Sub
End Class

Public Class UpdateEventArgs
    Inherits EventArgs
    Public Data As List(Of DataRow)
    Public Type As String

    Public Sub New(ByVal rows As List(Of DataRow), ByVal str As String)
        Data = rows
        Type = str
    End Sub
End Class


Public Class DeleteEventArgs
    Inherits EventArgs
    Public Ids As New List(Of Guid)
    Public Type As String

    Public Sub New(ByVal _id As Guid, ByVal str As String)
        Ids.Add(_id)
        Type = str
    End Sub
    Public Sub New(ByVal _ids As List(Of Guid), ByVal str As String)
        ' Replaces the default empty list with the caller's list, so handlers and the caller share
        ' one list.
        Ids = _ids
        Type = str
    End Sub
End Class
