' Adds null-handling helpers to InternalDS's AccountingSummaryRow, and event-argument classes for
' row changes in the Props, MngProcAction, MngItemGroup, MngItemList and MngFinanaliz tables. Each
' pair of helpers works on one column, reached through the row's tableAccountingSummary reference.
' The Is...Null functions report DBNull through DataRow.IsNull. The Set...Null subs write DBNull
' through the row indexer, so the normal DataRow edit path applies: column validation, change
' events and RowState update. Each RowChangeEvent class captures a typed row and a DataRowAction
' in its constructor and hands the row back through a read-only, strongly typed property, so
' handlers need no cast.
Partial Class InternalDS
    Inherits DataSet

    Partial Public Class AccountingSummaryRow
        Inherits DataRow

        ''' <summary>
        ''' True when account_id holds DBNull. DataRow.IsNull reads the row's default version, so
        ''' inside BeginEdit it sees the proposed value and outside an edit it sees the current one.
        ''' It goes through the DataColumn object rather than a column name, so no name lookup
        ''' happens on each call.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isaccount_idNull() As Boolean
            ' tableAccountingSummary must refer to the table this row belongs to; every helper in
            ' this class dereferences it, so a row without it fails on its first helper call.
            Return IsNull(Me.tableAccountingSummary.account_idColumn)
        End Function

        ''' <summary>
        ''' Clears account_id by storing DBNull.Value, which is what Convert.DBNull holds. A column
        ''' with AllowDBNull = False rejects this with NoNullAllowedException. A ReadOnly column
        ''' rejects any assignment with ReadOnlyException.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setaccount_idNull()
            ' Writing through the indexer, not raw storage, makes the owning table raise
            ' ColumnChanging and ColumnChanged, and an attached Unchanged row becomes Modified
            ' unless an edit is open.
            Me(Me.tableAccountingSummary.account_idColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests transaction_type the same way as the other Is...Null helpers. Any handler or
        ''' caller can use it to branch before reading the value, with no need to compare against
        ''' DBNull itself.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Istransaction_typeNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.transaction_typeColumn)
        End Function

        ''' <summary>
        ''' Inside BeginEdit this DBNull goes into the proposed version and becomes current only at
        ''' EndEdit. CancelEdit discards it, and Istransaction_typeNull then reports the old value
        ''' again.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Settransaction_typeNull()
            Me(Me.tableAccountingSummary.transaction_typeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A stored DBNull keeps a missing transaction_date apart from any real DateTime,
        ''' DateTime.MinValue included. This test is the way to tell the two apart.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Istransaction_dateNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.transaction_dateColumn)
        End Function

        ''' <summary>
        ''' Gives transaction_date no value, not a placeholder date. Afterwards
        ''' Istransaction_dateNull returns True until some value is stored again.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Settransaction_dateNull()
            Me(Me.tableAccountingSummary.transaction_dateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' For a text column, an empty string is not null. With account_name set to "", this
        ''' returns False. It returns True only after Setaccount_nameNull or a loaded DBNull.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isaccount_nameNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.account_nameColumn)
        End Function

        ''' <summary>
        ''' Clears account_name to DBNull. Code that wants "no name" rather than an empty name must
        ''' call this, not assign "".
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setaccount_nameNull()
            Me(Me.tableAccountingSummary.account_nameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether account_group holds DBNull in the default row version.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isaccount_groupNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.account_groupColumn)
        End Function

        ''' <summary>
        ''' Clears account_group. Handlers of the table's ColumnChanging event see DBNull as the
        ''' proposed value and can still reject it by throwing.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setaccount_groupNull()
            Me(Me.tableAccountingSummary.account_groupColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A null amount differs from a zero amount. After SetamountNull, IsamountNull is True.
        ''' After storing 0 it is False, although both may look empty in a grid.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsamountNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.amountColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in amount. A sum over the column's rows in DataTable.Compute skips DBNull
        ''' entries, so a cleared amount adds nothing there, the same as 0.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetamountNull()
            Me(Me.tableAccountingSummary.amountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether income holds DBNull. A zero income still counts as a value here.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsincomeNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.incomeColumn)
        End Function

        ''' <summary>
        ''' Clears income to DBNull. This goes through the same indexer path as any other
        ''' assignment, so AllowDBNull and ReadOnly on the column still apply.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetincomeNull()
            Me(Me.tableAccountingSummary.incomeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether outcome holds DBNull, read from the default version of the row.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsoutcomeNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.outcomeColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in outcome. Afterwards IsoutcomeNull returns True and RowState shows the
        ''' change, for example Unchanged becomes Modified.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetoutcomeNull()
            Me(Me.tableAccountingSummary.outcomeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether balance holds DBNull. The column is checked on its own. No other column
        ''' of the row affects the result.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsbalanceNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.balanceColumn)
        End Function

        ''' <summary>
        ''' Clears balance only. Income, outcome and amount keep their stored values, since each
        ''' Set...Null writes exactly one column.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetbalanceNull()
            Me(Me.tableAccountingSummary.balanceColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether op holds DBNull in the default row version.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsopNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.opColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in op through the row indexer, raising the table's column change events
        ''' like any other assignment.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetopNull()
            Me(Me.tableAccountingSummary.opColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether notes holds DBNull. An empty or whitespace string counts as a value, so
        ''' this returns False for it.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsnotesNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.notesColumn)
        End Function

        ''' <summary>
        ''' Clears notes to DBNull, which is not the same as storing an empty string.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetnotesNull()
            Me(Me.tableAccountingSummary.notesColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether deptor_account_id holds DBNull. This column is separate from account_id,
        ''' and each has its own helper pair.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
         Public Function Isdeptor_account_idNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.deptor_account_idColumn)
        End Function

        ''' <summary>
        ''' Clears deptor_account_id. If a DataRelation in the DataSet uses this column as a child
        ''' key, a DBNull child key is not checked against the parent table.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setdeptor_account_idNull()
            Me(Me.tableAccountingSummary.deptor_account_idColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether docnum holds DBNull. A number 0 or an empty string stored there still
        ''' returns False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
         Public Function IsdocnumNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.docnumColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in docnum through the indexer. Unique constraints on a column let any
        ''' number of rows hold DBNull.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetdocnumNull()
            Me(Me.tableAccountingSummary.docnumColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether docdate holds DBNull, which keeps a missing document date apart from any
        ''' stored date.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
         Public Function IsdocdateNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.docdateColumn)
        End Function

        ''' <summary>
        ''' Clears docdate to DBNull, with no placeholder date stored.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetdocdateNull()
            Me(Me.tableAccountingSummary.docdateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether doctype holds DBNull in the default row version.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
         Public Function IsdoctypeNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.doctypeColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in doctype, subject to the column's AllowDBNull and ReadOnly settings.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetdoctypeNull()
            Me(Me.tableAccountingSummary.doctypeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether category holds DBNull. It is independent of _subcategory, which has its
        ''' own pair further down.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
         Public Function IscategoryNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.categoryColumn)
        End Function

        ''' <summary>
        ''' Clears category only. _subcategory keeps whatever value it held.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetcategoryNull()
            Me(Me.tableAccountingSummary.categoryColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether inreport holds DBNull. For a flag-like column this gives a third state
        ''' besides True and False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
         Public Function IsinreportNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.inreportColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in inreport. Code that reads the column as a Boolean must first test
        ''' IsinreportNull, because DBNull does not convert to True or False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetinreportNull()
            Me(Me.tableAccountingSummary.inreportColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether payer holds DBNull in the default row version.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
          Public Function IspayerNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.payerColumn)
        End Function

        ''' <summary>
        ''' Clears payer through the indexer, so the table's ColumnChanged handlers see the new
        ''' DBNull value.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetpayerNull()
            Me(Me.tableAccountingSummary.payerColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether payment_date holds DBNull, distinct from any stored date.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Ispayment_dateNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.payment_dateColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in payment_date. Istransaction_dateNull and IsdocdateNull are unaffected,
        ''' because each date column is tracked on its own.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setpayment_dateNull()
            Me(Me.tableAccountingSummary.payment_dateColumn) = System.Convert.DBNull
        End Sub


        ''' <summary>
        ''' Reports whether payment_basing holds DBNull. An empty string stored there returns False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Ispayment_basingNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.payment_basingColumn)
        End Function

        ''' <summary>
        ''' Clears payment_basing to DBNull.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setpayment_basingNull()
            Me(Me.tableAccountingSummary.payment_basingColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether author holds DBNull in the default row version.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsauthorNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.authorColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in author. As with every setter here, an Unchanged attached row becomes
        ''' Modified unless an edit is open.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetauthorNull()
            Me(Me.tableAccountingSummary.authorColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether date_created holds DBNull.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isdate_createdNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.date_createdColumn)
        End Function

        ''' <summary>
        ''' Clears date_created. DefaultValue on the column is applied only when a new row is
        ''' created, so it is not put back here.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setdate_createdNull()
            Me(Me.tableAccountingSummary.date_createdColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether merge_id holds DBNull. A DBNull here differs from any id value, zero
        ''' included.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Ismerge_idNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.merge_idColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in merge_id through the indexer, with the column's constraints applied.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setmerge_idNull()
            Me(Me.tableAccountingSummary.merge_idColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether is_outcome_on_procedure holds DBNull. For a flag this is the third state
        ''' besides True and False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isis_outcome_on_procedureNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.is_outcome_on_procedureColumn)
        End Function

        ''' <summary>
        ''' Clears is_outcome_on_procedure. Readers must test the Is...Null helper before converting
        ''' the value to Boolean.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setis_outcome_on_procedureNull()
            Me(Me.tableAccountingSummary.is_outcome_on_procedureColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The leading underscore is part of the member name, matching the _subcategoryColumn
        ''' accessor used inside.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_subcategoryNull() As Boolean
            Return IsNull(Me.tableAccountingSummary._subcategoryColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in the column reached through _subcategoryColumn.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_subcategoryNull()
            Me(Me.tableAccountingSummary._subcategoryColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether debtor_amount holds DBNull. As with amount, zero is a value and returns
        ''' False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isdebtor_amountNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.debtor_amountColumn)
        End Function

        ''' <summary>
        ''' Clears debtor_amount. cash_amount, pledge_amount and the other amount columns are
        ''' untouched, since each has its own pair.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setdebtor_amountNull()
            Me(Me.tableAccountingSummary.debtor_amountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether cash_amount holds DBNull in the default row version.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Iscash_amountNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.cash_amountColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in cash_amount. DataTable.Compute sums skip it instead of counting it as a
        ''' number.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setcash_amountNull()
            Me(Me.tableAccountingSummary.cash_amountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether pledge_amount holds DBNull.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Ispledge_amountNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.pledge_amountColumn)
        End Function

        ''' <summary>
        ''' Clears pledge_amount to DBNull through the indexer.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setpledge_amountNull()
            Me(Me.tableAccountingSummary.pledge_amountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether manager_amount holds DBNull. A zero amount returns False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Ismanager_amountNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.manager_amountColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in manager_amount, subject to AllowDBNull on the column.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setmanager_amountNull()
            Me(Me.tableAccountingSummary.manager_amountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether deposit_amount holds DBNull.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isdeposit_amountNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.deposit_amountColumn)
        End Function

        ''' <summary>
        ''' Clears deposit_amount. Inside BeginEdit the change waits in the proposed version until
        ''' EndEdit.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setdeposit_amountNull()
            Me(Me.tableAccountingSummary.deposit_amountColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether outcome_is_confirmed holds DBNull. This gives a confirmation flag an
        ''' unset state separate from False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isoutcome_is_confirmedNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.outcome_is_confirmedColumn)
        End Function

        ''' <summary>
        ''' Clears outcome_is_confirmed. income_is_confirmed, further down, is a separate column
        ''' with its own pair.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setoutcome_is_confirmedNull()
            Me(Me.tableAccountingSummary.outcome_is_confirmedColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether cur_claim_id holds DBNull in the default row version.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Iscur_claim_idNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.cur_claim_idColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in cur_claim_id through the indexer, raising the usual column change
        ''' events.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setcur_claim_idNull()
            Me(Me.tableAccountingSummary.cur_claim_idColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether information_note holds DBNull. An empty note string returns False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isinformation_noteNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.information_noteColumn)
        End Function

        ''' <summary>
        ''' Clears information_note to DBNull.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setinformation_noteNull()
            Me(Me.tableAccountingSummary.information_noteColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The leading underscore belongs to the member name. It reads the column reached through
        ''' _additional_infoColumn.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_additional_infoNull() As Boolean
            Return IsNull(Me.tableAccountingSummary._additional_infoColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in the _additional_info column.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_additional_infoNull()
            Me(Me.tableAccountingSummary._additional_infoColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether has_pinned_file holds DBNull, an unset state separate from True and
        ''' False.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Ishas_pinned_fileNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.has_pinned_fileColumn)
        End Function

        ''' <summary>
        ''' Clears has_pinned_file. Any Boolean reading of the column then has to check
        ''' Ishas_pinned_fileNull first.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Sethas_pinned_fileNull()
            Me(Me.tableAccountingSummary.has_pinned_fileColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether debtor_debt_id holds DBNull. It is separate from deptor_account_id, and
        ''' each has its own helper pair.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isdebtor_debt_idNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.debtor_debt_idColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in debtor_debt_id through the indexer, with AllowDBNull and ReadOnly on
        ''' the column applied.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setdebtor_debt_idNull()
            Me(Me.tableAccountingSummary.debtor_debt_idColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reports whether income_is_confirmed holds DBNull.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isincome_is_confirmedNull() As Boolean
            Return IsNull(Me.tableAccountingSummary.income_is_confirmedColumn)
        End Function

        ''' <summary>
        ''' Clears income_is_confirmed, leaving outcome_is_confirmed and the other columns
        ''' unchanged.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setincome_is_confirmedNull()
            Me(Me.tableAccountingSummary.income_is_confirmedColumn) = System.Convert.DBNull
        End Sub

    End Class

#Region " Row Class "

#Region "Props"

    ''' <summary>
    ''' Event data for a change to a PropsRow: the typed row plus the DataRowAction that describes
    ''' the change. Both are set once by the constructor and exposed only through read-only
    ''' properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
    Public Class PropsRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' The row the event refers to. Only the constructor assigns it.
        ''' </summary>
        Private eventRow As PropsRow
        ''' <summary>
        ''' Which kind of change took place. It is captured together with the row so both reach a
        ''' handler as one unit.
        ''' </summary>
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Stores the arguments as given, without checks, so a Nothing row is passed through to
        ''' handlers unchanged.
        ''' </summary>
        <DebuggerNonUserCode()> _
         <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New(ByVal row As PropsRow, ByVal action As DataRowAction)
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Returns the stored row already typed as PropsRow, so handlers can use its typed members
        ''' without casting from DataRow.
        ''' </summary>
        <DebuggerNonUserCode()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> Public ReadOnly Property Row() As PropsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' DataRowAction values such as Add, Change, Delete, Commit and Rollback tell a handler
        ''' which step of the row's life the event reports.
        ''' </summary>
        <DebuggerNonUserCode()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

#End Region

#Region "MngProcAction"

    ''' <summary>
    ''' Event data for a change to an MngProcActionRow. It has the same shape as the Props event,
    ''' and row and action are fixed at construction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
    Public Class MngProcActionRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Typed row for this event. It is never reassigned after the constructor.
        ''' </summary>
        Private eventRow As MngProcActionRow
        ''' <summary>
        ''' The DataRowAction delivered with the row.
        ''' </summary>
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Copies both arguments into the fields without validation.
        ''' </summary>
        <DebuggerNonUserCode()> _
         <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New(ByVal row As MngProcActionRow, ByVal action As DataRowAction)
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Gives handlers the row typed as MngProcActionRow.
        ''' </summary>
        <DebuggerNonUserCode()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> Public ReadOnly Property Row() As MngProcActionRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Lets a handler tell, for example, a newly added row (Add) from an edited one (Change)
        ''' before acting on it.
        ''' </summary>
        <DebuggerNonUserCode()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

#End Region

#Region "MngItemGroup"

    ''' <summary>
    ''' Event data for a change to an MngItemGroupRow, pairing the typed row with its DataRowAction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
    Public Class MngItemGroupRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Typed row for this event. It is set only in the constructor.
        ''' </summary>
        Private eventRow As MngItemGroupRow
        ''' <summary>
        ''' The action that accompanies the row.
        ''' </summary>
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Stores row and action exactly as passed, with no checks on either.
        ''' </summary>
        <DebuggerNonUserCode()> _
         <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New(ByVal row As MngItemGroupRow, ByVal action As DataRowAction)
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Returns the row typed as MngItemGroupRow, so no cast is needed in handlers.
        ''' </summary>
        <DebuggerNonUserCode()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> Public ReadOnly Property Row() As MngItemGroupRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Reports the DataRowAction captured when the event data was built.
        ''' </summary>
        <DebuggerNonUserCode()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

#End Region

#Region "MngItemList"

    ''' <summary>
    ''' Event data for a change to an MngItemListRow. Row and action are fixed once it is created.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
    Public Class MngItemListRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Typed row for this event, assigned only by the constructor.
        ''' </summary>
        Private eventRow As MngItemListRow
        ''' <summary>
        ''' The DataRowAction stored with the row.
        ''' </summary>
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Copies both arguments into the fields with no validation.
        ''' </summary>
        <DebuggerNonUserCode()> _
         <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New(ByVal row As MngItemListRow, ByVal action As DataRowAction)
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Gives handlers the row typed as MngItemListRow.
        ''' </summary>
        <DebuggerNonUserCode()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> Public ReadOnly Property Row() As MngItemListRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Returns the stored DataRowAction. Since there is no setter, handlers cannot change what
        ''' later handlers see.
        ''' </summary>
        <DebuggerNonUserCode()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

#End Region

#Region "MngFinanaliz"
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
    Partial Public Class MngFinanalizRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Typed row for this event, written only in the constructor.
        ''' </summary>
        Private eventRow As MngFinanalizRow

        ''' <summary>
        ''' Same pattern as the other event classes, except that the base EventArgs constructor is
        ''' called explicitly. That call does the same as the implicit one.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New(ByVal row As MngFinanalizRow, ByVal action As DataRowAction)
            MyBase.New()
            ' Captures the row so handlers receive it with the event.
            Me.eventRow = row
            ' Captures the action alongside the row.
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Returns the stored row typed as MngFinanalizRow, so handlers can read its typed columns
        ''' without casting.
        ''' </summary>
        <DebuggerNonUserCode(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property Row() As MngFinanalizRow
            Get
                Return Me.eventRow
            End Get
        End Property
    End Class

#End Region
#End Region

End Class
