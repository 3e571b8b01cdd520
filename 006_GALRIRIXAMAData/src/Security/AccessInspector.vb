''' <summary>
''' Who works with the data: the signed-in user's id (set at sign-in) and the stamping of rows with
''' their author. TablesToCheck lists the tables whose author column refers to a user.
''' </summary>
Public Class AccessInspector
    Private Shared ReadOnly _instance As New AccessInspector

    Public Shared ReadOnly Property Instance As AccessInspector
        Get
            Return _instance
        End Get
    End Property

    ''' <summary>The signed-in user; Guid.Empty before sign-in.</summary>
    Public Property User_Id As Guid = Guid.Empty

    Public Shared ReadOnly TablesToCheck As String() = {
        "Account", "AccountTransaction", "Assembly", "Building", "Contact", "CreditorClaim",
        "DeptorsDebt", "DeptorsProperty", "Finanaliz", "ItemGroup", "ItemList", "Logs",
        "MailIn", "MailOther", "MailOut", "MailRegistry", "PersonalItem"}

    ''' <summary>
    ''' Stamps the row's author column: a new row gets its author, a changed one the user who
    ''' changes it. A user may be given as its id or as its user row. Rows without an author
    ''' column are left as they are.
    ''' </summary>
    Public Shared Sub SetRowAuthor(row As DataRow, author As Object, isNewRow As Boolean, currentUser As Object)
        If row Is Nothing OrElse Not row.Table.Columns.Contains("author") Then Return
        Dim id = UserId(If(isNewRow, author, currentUser))
        If id.HasValue Then row("author") = id.Value
    End Sub

    Private Shared Function UserId(user As Object) As Guid?
        If user Is Nothing Then Return Nothing
        If TypeOf user Is Guid Then Return DirectCast(user, Guid)
        Dim r = TryCast(user, DataRow)
        If r IsNot Nothing Then
            For Each name In {"user_id", "id"}
                If r.Table.Columns.Contains(name) AndAlso Not r.IsNull(name) Then Return DirectCast(r(name), Guid)
            Next
            Return Nothing
        End If
        Return New Guid(user.ToString())
    End Function
End Class
