' Defines a typed DataSet in the AMA.EFRSB.DB.Datasets namespace. Declaring it under Global keeps
' it from being nested inside the project's root namespace. One EfrsbDemandDataTable of twelve
' columns is added at construction. Rows are created detached with NewEfrsbDemandRow, typed by
' NewRowFromBuilder, filled through nine typed properties, and attached with AddEfrsbDemandRow.
' The three columns message_number, message_date and message_efrsb_identity have no typed getters
' or setters, only helpers that write DBNull.
Option Strict Off
Option Explicit On

Imports GALRIRIX.AMA.Data

Namespace Global.AMA.EFRSB.DB.Datasets

    '''<summary>Typed DataSet of the EfrsbDemand table (EFRSB publication items a procedure must file).</summary>
    Public Class EfrsbDemandDS
        Inherits DataSet

        Public Sub New()
            MyBase.New("EfrsbDemandDS")
            Me.Tables.Add(New EfrsbDemandDataTable())
        End Sub

        Public ReadOnly Property EfrsbDemand() As EfrsbDemandDataTable
            Get
                Return CType(Me.Tables("EfrsbDemand"), EfrsbDemandDataTable)
            End Get
        End Property

        Public Class EfrsbDemandDataTable
            Inherits TypedDataTable(Of EfrsbDemandRow)

            Public Sub New()
                MyBase.New("EfrsbDemand")
                ' The four Guid columns come first. Of them, only item_id has a null test, so it
                ' is the one treated as optional by the typed members.
                AddColumns(GetType(Guid), "id", "manager_procedure_id", "debtor_id", "item_id")
                ' These are Short columns and their properties take Short. Under Option Strict Off
                ' an Integer is narrowed implicitly on assignment, and a value outside -32768 to
                ' 32767, such as 40000, throws OverflowException.
                AddColumns(GetType(Short), "item_type", "message_type", "message_arbitral_decree_type")
                AddColumns(GetType(DateTime), "date_need_occurrence", "date_estimated")
                AddColumns(GetType(String), "message_number")
                AddColumns(GetType(DateTime), "message_date")
                AddColumns(GetType(String), "message_efrsb_identity")
            End Sub

            Public Function NewEfrsbDemandRow() As EfrsbDemandRow
                ' The cast holds because NewRow creates the row through the override below. The
                ' row stays detached until AddEfrsbDemandRow.
                Return CType(Me.NewRow(), EfrsbDemandRow)
            End Function

            Public Sub AddEfrsbDemandRow(ByVal row As EfrsbDemandRow)
                ' Rows.Add applies the table's constraints and throws if the row already belongs
                ' to a table.
                Me.Rows.Add(row)
            End Sub

            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New EfrsbDemandRow(builder)
            End Function
        End Class

        Public Class EfrsbDemandRow
            Inherits TypedDataRow

            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
            End Sub

            Public Property id() As Guid
                Get
                    Return GetValue(Of Guid)("id")
                End Get
                Set(ByVal value As Guid)
                    Me("id") = value
                End Set
            End Property

            Public Property manager_procedure_id() As Guid
                Get
                    Return GetValue(Of Guid)("manager_procedure_id")
                End Get
                Set(ByVal value As Guid)
                    Me("manager_procedure_id") = value
                End Set
            End Property

            Public Property debtor_id() As Guid
                Get
                    Return GetValue(Of Guid)("debtor_id")
                End Get
                Set(ByVal value As Guid)
                    Me("debtor_id") = value
                End Set
            End Property

            Public Property item_id() As Guid
                Get
                    Return GetValue(Of Guid)("item_id")
                End Get
                Set(ByVal value As Guid)
                    Me("item_id") = value
                End Set
            End Property

            Public Property item_type() As Short
                Get
                    Return GetValue(Of Short)("item_type")
                End Get
                Set(ByVal value As Short)
                    Me("item_type") = value
                End Set
            End Property

            Public Property message_type() As Short
                Get
                    Return GetValue(Of Short)("message_type")
                End Get
                Set(ByVal value As Short)
                    Me("message_type") = value
                End Set
            End Property

            Public Property message_arbitral_decree_type() As Short
                Get
                    Return GetValue(Of Short)("message_arbitral_decree_type")
                End Get
                Set(ByVal value As Short)
                    Me("message_arbitral_decree_type") = value
                End Set
            End Property

            Public Property date_need_occurrence() As DateTime
                Get
                    ' The DateTime getters have no matching null checks. Use DataRow.IsNull by
                    ' name before reading a date that may be missing.
                    Return GetValue(Of DateTime)("date_need_occurrence")
                End Get
                Set(ByVal value As DateTime)
                    Me("date_need_occurrence") = value
                End Set
            End Property

            Public Property date_estimated() As DateTime
                Get
                    Return GetValue(Of DateTime)("date_estimated")
                End Get
                Set(ByVal value As DateTime)
                    Me("date_estimated") = value
                End Set
            End Property

            ''' <summary>
            ''' The item_id property returns a Guid, which cannot express DBNull. Call this first
            ''' when a row may have no item.
            ''' </summary>
            Public Function Isitem_idNull() As Boolean
                Return Me.IsNull("item_id")
            End Function

            ''' <summary>
            ''' Writing Convert.DBNull clears message_number, after which IsNull on it returns True.
            ''' A non-null value must be written through the indexer, since no typed setter exists.
            ''' </summary>
            Public Sub Setmessage_numberNull()
                Me("message_number") = Global.System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Same pattern for message_date: the column holds DBNull until a DateTime is written
            ''' by name.
            ''' </summary>
            Public Sub Setmessage_dateNull()
                Me("message_date") = Global.System.Convert.DBNull
            End Sub

            ''' <summary>
            ''' Same pattern for message_efrsb_identity, the last of the three message columns
            ''' without a typed setter.
            ''' </summary>
            Public Sub Setmessage_efrsb_identityNull()
                Me("message_efrsb_identity") = Global.System.Convert.DBNull
            End Sub
        End Class
    End Class
End Namespace
