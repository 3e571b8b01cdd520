' Defines a DataSet with one User table whose eighteen columns are added in the constructor,
' grouped by type, and whose rows become UserRow objects through the NewRowFromBuilder override.
' UserRow gives typed access to four of the columns, and the rest are read by name through the row
' indexer.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the User table.</summary>
Public Class UserDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("UserDS")
        Me.Tables.Add(New UserDataTable())
    End Sub

    Public ReadOnly Property User() As UserDataTable
        Get
            Return CType(Me.Tables("User"), UserDataTable)
        End Get
    End Property

    Public Class UserDataTable
        Inherits TypedDataTable(Of UserRow)

        ''' <summary>
        ''' Column order follows the AddColumns calls, so an ordinal read sees
        ''' account_summary_settings at 0 and readableaccesslevel at 17.
        ''' </summary>
        Public Sub New()
            MyBase.New("User")
            AddColumns(GetType(String), "account_summary_settings")
            AddColumns(GetType(Boolean), "club_au_auto_login", "club_au_is_opened")
            AddColumns(GetType(String), "club_au_login", "club_au_password")
            AddColumns(GetType(DateTime), "data_exchange_finish")
            AddColumns(GetType(String), "data_exchange_settings", "fullname", "login")
            AddColumns(GetType(Guid), "manager_id")
            AddColumns(GetType(Boolean), "open_create_form_claim_cur")
            AddColumns(GetType(String), "password", "position", "scheduller_options")
            AddColumns(GetType(Guid), "user_id")
            ' Both columns are Short, and the accesslevel property is typed to match, so its
            ' getter's CType from the stored Int16 does not change the value.
            AddColumns(GetType(Short), "accesslevel", "settings_auto_exclude_living_wage")
            AddColumns(GetType(String), "readableaccesslevel")
        End Sub

        Public Function NewUserRow() As UserRow
            Return CType(Me.NewRow(), UserRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New UserRow(builder)
        End Function
    End Class

    Public Class UserRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property accesslevel() As Short
            Get
                Return GetValue(Of Short)("accesslevel")
            End Get
            Set(ByVal value As Short)
                Me("accesslevel") = value
            End Set
        End Property

        ''' <summary>
        ''' String getters such as this one return String.Empty for DBNull instead of throwing, so
        ''' an empty login and a missing one read the same.
        ''' </summary>
        Public Property login() As String
            Get
                Return GetValue(Of String)("login")
            End Get
            Set(ByVal value As String)
                Me("login") = value
            End Set
        End Property

        Public Property readableaccesslevel() As String
            Get
                Return GetValue(Of String)("readableaccesslevel")
            End Get
            Set(ByVal value As String)
                Me("readableaccesslevel") = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the string properties, this throws StrongTypingException while user_id is DBNull.
        ''' </summary>
        Public Property user_id() As Guid
            Get
                Return GetValue(Of Guid)("user_id")
            End Get
            Set(ByVal value As Guid)
                Me("user_id") = value
            End Set
        End Property
    End Class
End Class
