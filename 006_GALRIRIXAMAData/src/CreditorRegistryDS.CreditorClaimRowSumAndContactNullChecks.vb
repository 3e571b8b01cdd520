Partial Public Class CreditorRegistryDS
  Inherits DataSet

  Partial Public Class CreditorClaimRow
    Inherits DataRow

    ''' <summary>
    ''' Returns True only when claim_sum holds DBNull; a stored 0 is a real value and gives False.
    ''' IsNull reads the default row version, so inside a BeginEdit block it sees the proposed value
    ''' rather than the last committed one.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Isclaim_sumNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.claim_sumColumn)
    End Function

    ''' <summary>
    ''' Counterpart of Isclaim_sumNull: once this runs, that function returns True until some
    ''' non-null value is assigned to the same column.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Setclaim_sumNull()
      ' System.Convert.DBNull is the DBNull.Value singleton, and assigning it through the row
      ' indexer raises the table's ColumnChanging and ColumnChanged events and moves an Unchanged
      ' row to Modified, so the cleared field is saved like any other edit.
      Me(Me.tableCreditorClaim.claim_sumColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Lets callers test number_line before reading it; reading this field through the indexer
    ''' while it is null yields DBNull.Value rather than a typed value.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Isnumber_lineNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.number_lineColumn)
    End Function

    ''' <summary>
    ''' On a row still in the Added state this leaves the state as Added; only an Unchanged row
    ''' switches to Modified when number_line is cleared.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Setnumber_lineNull()
      Me(Me.tableCreditorClaim.number_lineColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' perc_rate and perc_period are two separate columns with separate tests, so one can be null
    ''' while the other holds a value.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Isperc_rateNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.perc_rateColumn)
    End Function

    ''' <summary>
    ''' When perc_rate is set up with AllowDBNull False and constraints are enforced, this
    ''' assignment is refused with NoNullAllowedException instead of leaving a null in the row.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Setperc_rateNull()
      Me(Me.tableCreditorClaim.perc_rateColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests only perc_period; clearing perc_rate has no effect on the result here.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Isperc_periodNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.perc_periodColumn)
    End Function

    ''' <summary>
    ''' Calling this twice is harmless: the second call writes the same DBNull again and the field
    ''' stays null.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Setperc_periodNull()
      Me(Me.tableCreditorClaim.perc_periodColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' commitment is checked through the same column object used by SetcommitmentNull, so the two
    ''' always agree about which field they touch.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function IscommitmentNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.commitmentColumn)
    End Function

    ''' <summary>
    ''' Clearing a field on a row that is already deleted fails, because a deleted row's current
    ''' values cannot be written.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub SetcommitmentNull()
      Me(Me.tableCreditorClaim.commitmentColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' The result reflects the claim column alone and is independent of claim_sum, which has its
    ''' own pair above.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function IsclaimNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.claimColumn)
    End Function

    ''' <summary>
    ''' Like the other setters, this changes only the in-memory row; the null reaches a data source
    ''' only when the row's changes are later saved.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub SetclaimNull()
      Me(Me.tableCreditorClaim.claimColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' True for note only when it holds DBNull; the test does not look at text content.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function IsnoteNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.noteColumn)
    End Function

    ''' <summary>
    ''' After this call a RejectChanges on the row restores the previous note, because the indexer
    ''' keeps the original version until changes are accepted.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub SetnoteNull()
      Me(Me.tableCreditorClaim.noteColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests reason, which is a different field from exclude_reason and _exclude_reason further
    ''' down.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function IsreasonNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.reasonColumn)
    End Function

    ''' <summary>
    ''' Clears only reason; the two exclude reason columns keep their values.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub SetreasonNull()
      Me(Me.tableCreditorClaim.reasonColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' exclude_date here is the unprefixed column; _exclude_date further down is a different field,
    ''' so a row can have one null and the other filled.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Isexclude_dateNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.exclude_dateColumn)
    End Function

    ''' <summary>
    ''' Clears only the unprefixed exclude_date; Is_exclude_dateNull is unaffected.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Setexclude_dateNull()
      Me(Me.tableCreditorClaim.exclude_dateColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Paired with exclude_date above; both unprefixed exclusion fields must be tested separately,
    ''' since neither check implies the other.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Isexclude_reasonNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.exclude_reasonColumn)
    End Function

    ''' <summary>
    ''' Clears only exclude_reason; the underscore-prefixed _exclude_reason column is left as it is.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Setexclude_reasonNull()
      Me(Me.tableCreditorClaim.exclude_reasonColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' registry_id is tested like any other column here; nothing in this pair treats it as a key or
    ''' refuses a null by itself.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Isregistry_idNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.registry_idColumn)
    End Function

    ''' <summary>
    ''' Any refusal to store a null in registry_id would come from the column's own AllowDBNull
    ''' setting, not from this sub.
    ''' </summary>
    <DebuggerNonUserCodeAttribute(),  _
     CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Setregistry_idNull()
      Me(Me.tableCreditorClaim.registry_idColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' From here the members use fully qualified attribute names and underscore-prefixed column
    ''' fields, but they work the same way; the underscore belongs to the field name on
    ''' tableCreditorClaim, so Is_nameNull reads _nameColumn.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_nameNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._nameColumn)
    End Function

    ''' <summary>
    ''' Writes DBNull into _name through the indexer, with the same events and row-state change as
    ''' the unprefixed setters.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_nameNull()
      Me(Me.tableCreditorClaim._nameColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _contact_id and _account_contact_id further down are two columns; this test looks only at
    ''' _contact_id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_contact_idNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._contact_idColumn)
    End Function

    ''' <summary>
    ''' Clearing _contact_id leaves _account_contact_id unchanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_contact_idNull()
      Me(Me.tableCreditorClaim._contact_idColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _queue and _queueString are separate columns, so one can be null while the other is set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_queueNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._queueColumn)
    End Function

    ''' <summary>
    ''' Only _queue is cleared; _queueString keeps whatever it held.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_queueNull()
      Me(Me.tableCreditorClaim._queueColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Reports on _queueString alone, regardless of the state of _queue.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_queueStringNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._queueStringColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_queueStringNull()
      Me(Me.tableCreditorClaim._queueStringColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _part; as with the others, only DBNull counts, so a zero or other stored value gives
    ''' False.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_partNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._partColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_partNull()
      Me(Me.tableCreditorClaim._partColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _old_id and _new_id each have their own test; a row may carry either one, both or neither.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_old_idNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._old_idColumn)
    End Function

    ''' <summary>
    ''' Clears _old_id without touching _new_id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_old_idNull()
      Me(Me.tableCreditorClaim._old_idColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Independent of Is_old_idNull; both must be checked when code needs to know whether either
    ''' identifier is present.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_new_idNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._new_idColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_new_idNull()
      Me(Me.tableCreditorClaim._new_idColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _creditor_no by its own column object; the result does not depend on any other
    ''' identifier on the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_creditor_noNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._creditor_noColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_creditor_noNull()
      Me(Me.tableCreditorClaim._creditor_noColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _passport_series, _passport_number and _passport_given are three separate columns; this
    ''' checks only the series.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_passport_seriesNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._passport_seriesColumn)
    End Function

    ''' <summary>
    ''' Clears only the series; the number and given columns keep their values unless their own
    ''' setters are called.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_passport_seriesNull()
      Me(Me.tableCreditorClaim._passport_seriesColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' True only when _passport_number is DBNull, whatever the series column holds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_passport_numberNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._passport_numberColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_passport_numberNull()
      Me(Me.tableCreditorClaim._passport_numberColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Third of the passport columns, tested on its own.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_passport_givenNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._passport_givenColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_passport_givenNull()
      Me(Me.tableCreditorClaim._passport_givenColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' The address columns come in two sets, _post_index, _region1, _city and _a_address, then
    ''' _post_index2, _region2, _city2 and _a_address2; this tests the first postal index only.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_post_indexNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._post_indexColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_post_indexNull()
      Me(Me.tableCreditorClaim._post_indexColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _region1 belongs to the first address set; its counterpart is _region2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_region1Null() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._region1Column)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_region1Null()
      Me(Me.tableCreditorClaim._region1Column) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _city in the first set; _city2 is checked separately.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_cityNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._cityColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_cityNull()
      Me(Me.tableCreditorClaim._cityColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Last field of the first address set; a null here says nothing about _a_address2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_a_addressNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._a_addressColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_a_addressNull()
      Me(Me.tableCreditorClaim._a_addressColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' First field of the second address set; clearing the first set never makes this return True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_post_index2Null() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._post_index2Column)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_post_index2Null()
      Me(Me.tableCreditorClaim._post_index2Column) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _region2 only, independent of _region1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_region2Null() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._region2Column)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_region2Null()
      Me(Me.tableCreditorClaim._region2Column) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Checks _city2; the first set's _city has its own pair above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_city2Null() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._city2Column)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_city2Null()
      Me(Me.tableCreditorClaim._city2Column) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Closes the second address set; each of its four fields still needs its own test.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_a_address2Null() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._a_address2Column)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_a_address2Null()
      Me(Me.tableCreditorClaim._a_address2Column) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _phone, _celphone and _fax are independent columns, each with its own test and setter.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_phoneNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._phoneColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_phoneNull()
      Me(Me.tableCreditorClaim._phoneColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Reports on _celphone alone, whatever _phone holds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_celphoneNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._celphoneColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_celphoneNull()
      Me(Me.tableCreditorClaim._celphoneColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _fax only.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_faxNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._faxColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_faxNull()
      Me(Me.tableCreditorClaim._faxColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _account_contact_id, distinct from the _contact_id column checked earlier.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_account_contact_idNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._account_contact_idColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_account_contact_idNull()
      Me(Me.tableCreditorClaim._account_contact_idColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _account is a separate column from _account_contact_id, so each needs its own check.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_accountNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._accountColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_accountNull()
      Me(Me.tableCreditorClaim._accountColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _director through its own column object, independent of every other field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_directorNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._directorColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_directorNull()
      Me(Me.tableCreditorClaim._directorColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _sum_rest and _sum_paid are separate columns; a row can hold a paid amount while the rest is
    ''' null, and a stored 0 in either counts as a value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_sum_restNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._sum_restColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_sum_restNull()
      Me(Me.tableCreditorClaim._sum_restColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Returns False for a stored 0 in _sum_paid; only DBNull gives True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_sum_paidNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._sum_paidColumn)
    End Function

    ''' <summary>
    ''' Clears only _sum_paid; no other amount on the row is recalculated or changed by this sub.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_sum_paidNull()
      Me(Me.tableCreditorClaim._sum_paidColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' _exclude and __exclude, with one and two leading underscores, are two different columns;
    ''' this tests the single-underscore one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_excludeNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._excludeColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_excludeNull()
      Me(Me.tableCreditorClaim._excludeColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests __excludeColumn, the double-underscore field, independent of _exclude.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is__excludeNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.__excludeColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set__excludeNull()
      Me(Me.tableCreditorClaim.__excludeColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Underscore-prefixed exclusion date, separate from the unprefixed exclude_date tested near
    ''' the top of the class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_exclude_dateNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._exclude_dateColumn)
    End Function

    ''' <summary>
    ''' Clears _exclude_date only; Isexclude_dateNull keeps returning whatever the unprefixed field
    ''' holds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_exclude_dateNull()
      Me(Me.tableCreditorClaim._exclude_dateColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Underscore-prefixed exclusion reason, a different column from both exclude_reason and
    ''' reason.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_exclude_reasonNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._exclude_reasonColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_exclude_reasonNull()
      Me(Me.tableCreditorClaim._exclude_reasonColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _building_name; it sits outside both address sets, and clearing those leaves it
    ''' untouched.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_building_nameNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._building_nameColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_building_nameNull()
      Me(Me.tableCreditorClaim._building_nameColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Tests _is_hist for DBNull; a stored False is a value, so this returns False for it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Is_is_histNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim._is_histColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Set_is_histNull()
      Me(Me.tableCreditorClaim._is_histColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' author uses the unprefixed naming but the qualified attribute form; it still resolves its
    ''' column through tableCreditorClaim like every other member.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function IsauthorNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.authorColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub SetauthorNull()
      Me(Me.tableCreditorClaim.authorColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Last pair on the row: True only when manproc_id holds DBNull in the default row version.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Function Ismanproc_idNull() As Boolean
      Return Me.IsNull(Me.tableCreditorClaim.manproc_idColumn)
    End Function

    ''' <summary>
    ''' Clears manproc_id through the indexer, so the same events, row-state change and AllowDBNull
    ''' check apply as for the other setters.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub Setmanproc_idNull()
      Me(Me.tableCreditorClaim.manproc_idColumn) = System.Convert.DBNull
    End Sub


  End Class

End Class
