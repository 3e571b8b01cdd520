' Describes the creditor claim table, plus the creditor number column taken from the creditor
' registry table, for the filter framework, and builds the predefined filters offered for claims.
' Static column descriptors (fc_) feed static filter specs (ff_). The protected constructor,
' reached through the lazily created Instance, turns those specs into named filters: first the
' second-level choices, then InitBaseFilters, then one filter per column through
' AddFilterToPredefined. IsNoArchiveFilter lets callers recognise the shared no-archive filter by
' its shape rather than by reference.
Option Strict On
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports AMA.Filters.Core

Namespace FO
	Public Class RegistryClaimFO
		Inherits RegistryFO

#Region "Table's and Column's descriptions"
		''' <summary>
		''' Every claim column is bound to T_Claim; T_Creditor is used only for creditor_no, so that
		''' one column comes from the registry table.
		''' </summary>
		Public Shared T_Claim As TableDList = New TableDList(AMADataMap.DatabaseDescription, Nothing, "CreditorClaim", "CreditorClaim", "Требования")
		Public Shared T_Creditor As TableDList = New TableDList(AMADataMap.DatabaseDescription, Nothing, "CreditorRegistry", "CreditorRegistry", "Кредиторы")

		''' <summary>
		''' claim_id is the Guid primary key of the claim table.
		''' </summary>
		Public Shared fc_claim_id As UFieldD = New PKGuidFieldD(T_Claim, "claim_id")
		Public Shared fc_claim_no As UFieldD = New UFieldD(T_Claim, "claim_no", SqlDbType.Int, 32)
		Public Shared fc_creditor_no As UFieldD = New UFieldD(T_Creditor, "creditor_no", SqlDbType.Int, 32)
		Public Shared fc_number_line As UFieldD = New UFieldD(T_Claim, "number_line", SqlDbType.Int, 32)
		Public Shared fc_date_in As UFieldD = New UFieldD(T_Claim, "date_in", SqlDbType.DateTime, 0)
		Public Shared fc_exclude_date As UFieldD = New UFieldD(T_Claim, "exclude_date", SqlDbType.DateTime, 0)
		Public Shared fc_claim_sum As UFieldD = New UFieldD(T_Claim, "claim_sum", SqlDbType.Money, 64)
		Public Shared fc_commitment As UFieldD = New UFieldD(T_Claim, "commitment", SqlDbType.Text, 0)
		Public Shared fc_note As UFieldD = New UFieldD(T_Claim, "note", SqlDbType.Text, 0)
		Public Shared fc_include As UFieldD = New UFieldD(T_Claim, "include", SqlDbType.Bit, 1)
#End Region

#Region "Filters"

		Private Claim_no_Filter As NamedCustomDBFilter
		Private Creditor_no_Filter As NamedCustomDBFilter
		Private Number_line_Filter As NamedCustomDBFilter
		Private Date_in_Filter As NamedCustomDBFilter
		Private Exclude_date_Filter As NamedCustomDBFilter
		Private Claim_sum_Filter As NamedCustomDBFilter
		Private Commitment_Filter As NamedCustomDBFilter
		Private Note_Filter As NamedCustomDBFilter
		Private Active_Filter As NamedCustomDBFilter

		''' <summary>
		''' Holds the one object built by Instance, typed as the base class so Instance can return
		''' it as is.
		''' </summary>
		Private Shared _instance As RegistryFO = Nothing

		Public Shared ff_claim_no As NFISpec = New NFISpec(F, fc_claim_no, "Номер требования", NFISpec.NFISubFormat.None)
		Public Shared ff_creditor_no As NFISpec = New NFISpec(F, fc_creditor_no, "Номер кредитора", NFISpec.NFISubFormat.None)
		Public Shared ff_number_line As NFISpec = New NFISpec(F, fc_number_line, "Номер записи (№п/п)", NFISpec.NFISubFormat.None)
		Public Shared ff_date_in As DFISpec = New DFISpec(F, fc_date_in, "Дата вкл.")
		Public Shared ff_exclude_date As DFISpec = New DFISpec(F, fc_exclude_date, "Дата иск.")
		Public Shared ff_claim_sum As NFISpec = New NFISpec(F, fc_claim_sum, "Размер требования", NFISpec.NFISubFormat.Money)
		Public Shared ff_commitment As SFISpec = New SFISpec(F, fc_commitment, "Обязательство")
		Public Shared ff_note As SFISpec = New SFISpec(F, fc_note, "Отметки")
		''' <summary>
		''' Raw SQL text naming CreditorClaim columns directly, so renaming the table or columns in
		''' the descriptors above does not change these conditions.
		''' </summary>
		Public Shared ff_active As SimpleTextFSpec = New SimpleTextFSpec(F, "Включено?", "CreditorClaim.include=True AND CreditorClaim.is_archive=False")
		Public Shared ff_exclude_date2 As BFNotNullISpec = New BFNotNullISpec(F, fc_exclude_date, "Исключено?")

		'Добавлена проверка на архивность.
		Public Shared ff_is_root As SimpleTextFSpec = New SimpleTextFSpec(F, "Итоговые записи", "CreditorClaim.root_id=CreditorClaim.claim_id AND CreditorClaim.is_archive=False")
		''' <summary>
		''' Has the same title as ff_is_root but tests the registry root. IsNoArchiveFilter compares
		''' titles, so with equal titles either spec in first position passes that check.
		''' </summary>
		Public Shared ff_is_root_reg As SimpleTextFSpec = New SimpleTextFSpec(F, "Итоговые записи", "CreditorRegistry.root_id=CreditorRegistry.registry_id AND CreditorClaim.is_archive=False")

		''' <summary>
		''' Shared by the class; its field filters are added by the constructor, not here.
		''' </summary>
		Private Shared NoArchive_Filter As NamedCustomDBFilter = New NamedCustomDBFilter(F, "Без архивных")
		''' <summary>
		''' Matches by name, by field count, and by a first field that is a SimpleTextFilter whose
		''' title equals ff_is_root_reg's, is filled and holds True. Nothing returns False, and so
		''' does a copy of the predefined filter with that option switched off.
		''' </summary>
		Public Shared Function IsNoArchiveFilter(filter As NamedCustomDBFilter) As Boolean
			If filter IsNot Nothing AndAlso filter.Name = NoArchive_Filter.Name AndAlso filter.FieldFilters.Count = NoArchive_Filter.FieldFilters.Count AndAlso filter.FieldFilters(0).GetType() Is GetType(SimpleTextFilter) Then
				' The SimpleTextFilter is used through its BooleanFieldFilter base, which carries
				' Title, IsFilled and the Boolean ValueToCompareWith.
				Dim textFilter As BooleanFieldFilter = DirectCast(filter.FieldFilters(0), SimpleTextFilter)
				Return textFilter.Title = ff_is_root_reg.Title AndAlso textFilter.IsFilled AndAlso textFilter.ValueToCompareWith
			End If
			Return False
		End Function

		Public Shared ReadOnly Property Instance As RegistryFO
			Get
				' Built on first access; later calls return the same object and so the same filter
				' lists.
				If _instance Is Nothing Then
					_instance = New RegistryClaimFO()
				End If
				Return _instance
			End Get
		End Property

		Protected Sub New()

			' Second-level filters are added in this order: an empty all-claims filter, the active
			' filter and the no-archive filter.
			AllSecondFilter = New NamedCustomDBFilter(F, "Все требования")
			m_SecondPredefinedFilters.Add(AllSecondFilter)

			Active_Filter = New NamedCustomDBFilter(F, "Только активные")
			Active_Filter.FieldFilters.Add(ff_active.CreateField())
			' Active_Filter holds three fields: the include and not-archived text, the
			' exclusion-date not-null spec created with False, and the root-record condition.
			Active_Filter.FieldFilters.Add(ff_exclude_date2.CreateField(False))
			Active_Filter.FieldFilters.Add(ff_is_root.CreateField())
			m_SecondPredefinedFilters.Add(Active_Filter)

			NoArchive_Filter.FieldFilters.Add(ff_is_root_reg.CreateField())
			NoArchive_Filter.FieldFilters.Add(ff_is_root.CreateField())
			m_SecondPredefinedFilters.Add(NoArchive_Filter)

			' Called after the second-level list is filled and before the column filters are added
			' through AddFilterToPredefined.
			InitBaseFilters()

			Number_line_Filter = New NamedCustomDBFilter(F, "Номер записи (№п/п)")
			' Numeric column filters start at "equal to 1", with False as the last argument, as
			' every column filter here does.
			Number_line_Filter.FieldFilters.Add(ff_number_line.CreateField(CompareNumberVariants.Equal, 1D, False))
			AddFilterToPredefined(Number_line_Filter)

			Claim_no_Filter = New NamedCustomDBFilter(F, "Номер требования")
			Claim_no_Filter.FieldFilters.Add(ff_claim_no.CreateField(CompareNumberVariants.Equal, 1D, False))
			AddFilterToPredefined(Claim_no_Filter)

			Creditor_no_Filter = New NamedCustomDBFilter(F, "Номер кредитора")
			Creditor_no_Filter.FieldFilters.Add(ff_creditor_no.CreateField(CompareNumberVariants.Equal, 1D, False))
			AddFilterToPredefined(Creditor_no_Filter)

			Date_in_Filter = New NamedCustomDBFilter(F, "Дата включения")
			' The default range is the 30 days up to Date.Now at construction. Because the object
			' is built once, first access on day D fixes the range at D-30 to D for later uses.
			Date_in_Filter.FieldFilters.Add(ff_date_in.CreateField(CompareDateVariants.DateBetween, Date.Now.Subtract(New TimeSpan(30, 0, 0, 0)), Date.Now, False))
			AddFilterToPredefined(Date_in_Filter)

			Exclude_date_Filter = New NamedCustomDBFilter(F, "Дата исключения")
			Exclude_date_Filter.FieldFilters.Add(ff_exclude_date.CreateField(CompareDateVariants.DateBetween, Date.Now.Subtract(New TimeSpan(30, 0, 0, 0)), Date.Now, False))
			AddFilterToPredefined(Exclude_date_Filter)

			Claim_sum_Filter = New NamedCustomDBFilter(F, "Размер требования")
			' The sum filter starts as "not equal to 0".
			Claim_sum_Filter.FieldFilters.Add(ff_claim_sum.CreateField(CompareNumberVariants.NotEqual, 0D, False))
			AddFilterToPredefined(Claim_sum_Filter)

			Commitment_Filter = New NamedCustomDBFilter(F, "Обязательство")
			' Text column filters start as "not equal to an empty string".
			Commitment_Filter.FieldFilters.Add(ff_commitment.CreateField(CompareStringVariants.NotEqual, "", False))
			AddFilterToPredefined(Commitment_Filter)

			Note_Filter = New NamedCustomDBFilter(F, "Отметки")
			Note_Filter.FieldFilters.Add(ff_note.CreateField(CompareStringVariants.NotEqual, "", False))
			AddFilterToPredefined(Note_Filter)

		End Sub

#End Region

	End Class
End Namespace
