' Describes creditor registry columns for the filter framework, builds the predefined filters for
' the creditor list, and converts a chosen filter into the BO.RegistryFilter value used by the
' business layer. The constructor, reached through the lazily created Instance, fills the shared
' Active_Filter and NoArchive_Filter, calls InitBaseFilters, then adds the column filters.
' GetFilter later recognises those two shared filters by name, field count and first field.
Option Strict On
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports AMA.Filters.Core


Namespace FO
	Public Class RegistryCreditorFO
		Inherits RegistryFO

#Region "Table's and Column's descriptions"

		Public Shared T_Creditor As TableDList = New TableDList(AMADataMap.DatabaseDescription, Nothing, "CreditorRegistry", "CreditorRegistry", "Кредиторы")
		Public Shared fc_registry_id As UFieldD = New PKGuidFieldD(T_Creditor, "registry_id")
		Public Shared fc_number_line As UFieldD = New UFieldD(T_Creditor, "number_line", SqlDbType.Int, 32)
		Public Shared fc_creditor_no As UFieldD = New UFieldD(T_Creditor, "creditor_no", SqlDbType.Int, 32)
		Public Shared fc_name_grid As UFieldD = New UFieldD(T_Creditor, "name_grid", SqlDbType.Text, 0)
		Public Shared fc_date_in As UFieldD = New UFieldD(T_Creditor, "date_in", SqlDbType.DateTime, 0)
		''' <summary>
		''' The claim sum is read from the registry table's own _claim_sum column, not from
		''' CreditorClaim.
		''' </summary>
		Public Shared fc_claim_sum As UFieldD = New UFieldD(T_Creditor, "_claim_sum", SqlDbType.Money, 64)
#End Region

#Region "Filters"

		Private Number_line_Filter As NamedCustomDBFilter
		Private Сreditor_no_Filter As NamedCustomDBFilter
		Private Name_grid_Filter As NamedCustomDBFilter
		Private Date_in_Filter As NamedCustomDBFilter
		Private Claim_sum_Filter As NamedCustomDBFilter

		Private Shared _instanse As RegistryFO = Nothing

		Public Shared ff_number_line As NFISpec = New NFISpec(F, fc_number_line, "Номер записи (№п/п)", NFISpec.NFISubFormat.None)
		Public Shared ff_creditor_no As NFISpec = New NFISpec(F, fc_creditor_no, "Номер кредитора", NFISpec.NFISubFormat.None)
		Public Shared ff_name_grid As SFISpec = New SFISpec(F, fc_name_grid, "Название")
		Public Shared ff_date_in As DFISpec = New DFISpec(F, fc_date_in, "Дата вкл.")
		Public Shared ff_claim_sum As NFISpec = New NFISpec(F, fc_claim_sum, "Размер требования", NFISpec.NFISubFormat.Money)
		''' <summary>
		''' Both specs are raw SQL conditions on _registry_state; GetFilter identifies them by these
		''' titles.
		''' </summary>
		Public Shared ff_is_active As SimpleTextFSpec = New SimpleTextFSpec(F, "Активные записи", "CreditorRegistry._registry_state=0")
		Public Shared ff_is_no_archive As SimpleTextFSpec = New SimpleTextFSpec(F, "Без архивных записей", "CreditorRegistry._registry_state<>3")


		''' <summary>
		''' Each gets its single field in the constructor, so GetFilter's Count comparison expects
		''' Instance to have been created.
		''' </summary>
		Private Shared Active_Filter As NamedCustomDBFilter = New NamedCustomDBFilter(F, "Только активные")
		Private Shared NoArchive_Filter As NamedCustomDBFilter = New NamedCustomDBFilter(F, "Без архивных")

		''' <summary>
		''' Nothing gives All. A filter named like NoArchive_Filter whose first field is a filled
		''' SimpleTextFilter titled as ff_is_no_archive with True gives ExcludeArchive; the same
		''' test against Active_Filter and ff_is_active gives ActiveOnly. Anything else, including
		''' either filter with its option switched off, gives All.
		''' </summary>
		Public Shared Function GetFilter(filter As NamedCustomDBFilter) As GALRIRIX.AMA.Data.BO.RegistryFilter
			If filter Is Nothing Then Return BO.RegistryFilter.All
			If filter IsNot Nothing AndAlso filter.Name = NoArchive_Filter.Name AndAlso filter.FieldFilters.Count = NoArchive_Filter.FieldFilters.Count AndAlso filter.FieldFilters(0).GetType() Is GetType(SimpleTextFilter) Then
				Dim textFilter As SimpleTextFilter = DirectCast(filter.FieldFilters(0), SimpleTextFilter)
				If textFilter.Title = ff_is_no_archive.Title AndAlso textFilter.IsFilled AndAlso textFilter.ValueToCompareWith Then
					Return GALRIRIX.AMA.Data.BO.RegistryFilter.ExcludeArchive
				End If
			End If

			' Checked after the no-archive case; the different filter names keep the two tests
			' from both matching.
			If filter IsNot Nothing AndAlso filter.Name = Active_Filter.Name AndAlso filter.FieldFilters.Count = Active_Filter.FieldFilters.Count AndAlso filter.FieldFilters(0).GetType() Is GetType(SimpleTextFilter) Then
				Dim textFilter As SimpleTextFilter = DirectCast(filter.FieldFilters(0), SimpleTextFilter)
				If textFilter.Title = ff_is_active.Title AndAlso textFilter.IsFilled AndAlso textFilter.ValueToCompareWith Then
					Return GALRIRIX.AMA.Data.BO.RegistryFilter.ActiveOnly
				End If
			End If

			Return BO.RegistryFilter.All
		End Function

		Public Shared ReadOnly Property Instance() As RegistryFO
			Get
				' Built on first access; later calls return the same object and so the same shared
				' filters.
				If _instanse Is Nothing Then
					_instanse = New RegistryCreditorFO()
				End If
				Return _instanse
			End Get
		End Property

		Protected Sub New()

			' AllSecondFilter has no fields and a different name, so GetFilter falls through to
			' All for it.
			AllSecondFilter = New NamedCustomDBFilter(F, "Все требования")
			m_SecondPredefinedFilters.Add(AllSecondFilter)

			Active_Filter.FieldFilters.Add(ff_is_active.CreateField())
			m_SecondPredefinedFilters.Add(Active_Filter)

			NoArchive_Filter.FieldFilters.Add(ff_is_no_archive.CreateField())
			m_SecondPredefinedFilters.Add(NoArchive_Filter)

			' Called after the second-level list is filled and before the column filters are
			' added.
			InitBaseFilters()

			Number_line_Filter = New NamedCustomDBFilter(F, "Номер записи (№п/п)")
			Number_line_Filter.FieldFilters.Add(ff_number_line.CreateField(CompareNumberVariants.Equal, 1D, False))
			AddFilterToPredefined(Number_line_Filter)

			Сreditor_no_Filter = New NamedCustomDBFilter(F, "Номер кредитора")
			Сreditor_no_Filter.FieldFilters.Add(ff_creditor_no.CreateField(CompareNumberVariants.Equal, 1D, False))
			AddFilterToPredefined(Сreditor_no_Filter)

			Date_in_Filter = New NamedCustomDBFilter(F, "Дата включения")
			' The default range is the 30 days up to Date.Now when the single instance is built,
			' and it stays fixed after that.
			Date_in_Filter.FieldFilters.Add(ff_date_in.CreateField(CompareDateVariants.DateBetween, Date.Now.Subtract(New TimeSpan(30, 0, 0, 0)), Date.Now, False))
			AddFilterToPredefined(Date_in_Filter)

		End Sub

#End Region

	End Class
End Namespace
