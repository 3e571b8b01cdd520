' Describes the current-claims and claims registry tables. For each table it builds lists of named
' filters that select rows by queue number, and RegistryFO also selects by sub-queue. Each class
' adds an all-records filter first, then calls a private helper once per queue. The helper names
' the filter through StringUtils.CreditorQueueName2 and attaches equality field filters.
' RegistryCurFO fills its lists in a protected constructor reached through Instance. RegistryFO
' leaves New empty and fills its lists only when a derived class calls InitBaseFilters.
Namespace FO

    ''' <summary>
    ''' Keeps two lists: m_PredefinedFilters gets every queue filter, while
    ''' m_PredefinedFiltersPhysical leaves out those added with onlyForJuridical.
    ''' </summary>
    Public Class RegistryCurFO
        Inherits BaseFO

        Public Shared T As New AMA.Common.CS.DataMap.TableDList(AMADataMap.DatabaseDescription, Nothing, "RegistryCur", "RegistryCur", "Реестр текущих требований")
        Public Shared f_claim_id As AMA.Common.CS.DataMap.UFieldD = New AMA.Common.CS.DataMap.PKGuidFieldD(T, "claim_id")
        Public Shared f_queue As New AMA.Common.CS.DataMap.UFieldD(T, "filter_queue", SqlDbType.SmallInt, 16)
        Private Shared _instanse As RegistryCurFO = Nothing
        ''' <summary>
        ''' Declared before _F and F, which works only because F creates the spec set lazily; giving
        ''' _F an initializer would replace the set after this spec had already registered with the
        ''' first one.
        ''' </summary>
        Public Shared ff_queue As Global.AMA.Filters.Core.NFISpec = New Global.AMA.Filters.Core.NFISpec(F, f_queue, "Очередь")

        Public Shared ReadOnly Property Instance() As RegistryCurFO
            Get
                ' The constructor is protected, so outside derived classes this property is the
                ' only way to get an instance; it is created on first access and then reused.
                If _instanse Is Nothing Then _instanse = New RegistryCurFO
                Return _instanse
            End Get
        End Property

        Private Shared _F As Global.AMA.Filters.Core.FilterItemsSpecs
        Public Shared ReadOnly Property F() As Global.AMA.Filters.Core.FilterItemsSpecs
            Get
                If _F Is Nothing Then
                    _F = New Global.AMA.Filters.Core.FilterItemsSpecs(T)
                End If
                Return _F
            End Get
        End Property

        Protected m_PredefinedFiltersPhysical As New ArrayList
        Public ReadOnly Property PredefinedFiltersPhysical() As ArrayList
            Get
                Return m_PredefinedFiltersPhysical
            End Get
        End Property


        ''' <summary>
        ''' With queues 11 to 15 added below, m_PredefinedFilters ends with six entries and
        ''' m_PredefinedFiltersPhysical with five, since queue 15 is left out of the physical list.
        ''' </summary>
        Protected Sub New()
            'фильтр "Все" (ставится по умолчанию при открытии формы)
            AllFilter = New Global.AMA.Filters.Core.NamedCustomDBFilter(F, "Все очереди")

            ' заполнение списка предопределённых фильтров
            m_PredefinedFilters.Add(AllFilter)
            ' The same AllFilter object goes into both lists, so a change to it is seen through
            ' either list.
            m_PredefinedFiltersPhysical.Add(AllFilter)

            AddFilterByQueue(11)
            AddFilterByQueue(12)
            AddFilterByQueue(13)
            AddFilterByQueue(14)
            AddFilterByQueue(15, True)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Создаёт фильтр по очередям, имя фильтра создаётся через StringUtils.CreditorQueueName2
        ''' </summary>
        ''' <param name="queue">Очередь</param>
        ''' -----------------------------------------------------------------------------
        Private Sub AddFilterByQueue(
            ByVal queue As Integer,
            Optional ByVal onlyForJuridical As Boolean = False)
            ' CByte throws an OverflowException for a queue outside 0 to 255; the part argument is
            ' fixed at 0 and the last optional argument is left at its default.
            Dim CustomDbFilter As New Global.AMA.Filters.Core.NamedCustomDBFilter(F, GALRIRIX.AMA.Common.StringUtils.CreditorQueueName2(CByte(queue), 0, False,))

            CustomDbFilter.FieldFilters.Add(ff_queue.CreateField(Global.AMA.Filters.Core.CompareNumberVariants.Equal,
                                                                    New Decimal(queue), True))

            If onlyForJuridical = False Then m_PredefinedFiltersPhysical.Add(CustomDbFilter)
            m_PredefinedFilters.Add(CustomDbFilter)
        End Sub

    End Class

    Public Class RegistryFO
        Inherits BaseFO

        Public Shared T As New AMA.Common.CS.DataMap.TableDList(AMADataMap.DatabaseDescription, Nothing, "Registry", "Registry", "Реестр")
        Public Shared f_claim_id As AMA.Common.CS.DataMap.UFieldD = New AMA.Common.CS.DataMap.PKGuidFieldD(T, "claim_id")
        Public Shared f_queue As New AMA.Common.CS.DataMap.UFieldD(T, "filter_queue", SqlDbType.SmallInt, 16)
        Public Shared f_part As New AMA.Common.CS.DataMap.UFieldD(T, "filter_part", SqlDbType.SmallInt, 16)

        Public Shared ff_queue As Global.AMA.Filters.Core.NFISpec = New Global.AMA.Filters.Core.NFISpec(F, f_queue, "Очередь")
        ''' <summary>
        ''' Private, so only GetFilterByQueue builds sub-queue conditions; like ff_queue it is
        ''' declared before F and relies on F being lazy.
        ''' </summary>
        Private Shared ff_part As Global.AMA.Filters.Core.NFISpec = New Global.AMA.Filters.Core.NFISpec(F, f_part, "Подочередь")

        Private Shared _F As Global.AMA.Filters.Core.FilterItemsSpecs
        Public Shared ReadOnly Property F() As Global.AMA.Filters.Core.FilterItemsSpecs
            Get
                If _F Is Nothing Then
                    _F = New Global.AMA.Filters.Core.FilterItemsSpecs(T)
                End If
                Return _F
            End Get
        End Property

        Protected m_PredefinedFiltersBuilder As New ArrayList
        Public ReadOnly Property PredefinedFiltersBuilder() As ArrayList
            Get
                Return m_PredefinedFiltersBuilder
            End Get
        End Property

        ''' <summary>
        ''' Leaves both lists empty, so filters appear only after InitBaseFilters is called; calling
        ''' it twice would add every entry again, since it never clears the lists.
        ''' </summary>
        Public Sub New()
        End Sub

        Protected Sub InitBaseFilters()
            'фильтр "Все" (ставится по умолчанию при открытии формы)
            AllFilter = New Global.AMA.Filters.Core.NamedCustomDBFilter(F, "Все")

            ' заполнение списка предопределённых фильтров
            m_PredefinedFilters.Add(AllFilter)
            ' After the calls below, m_PredefinedFilters gains 21 entries and
            ' m_PredefinedFiltersBuilder gains 25, because the four queue 10 pairs are added with
            ' onlyforBuilder and go to the builder list only.
            m_PredefinedFiltersBuilder.Add(AllFilter)

            AddFilterByQueue(1, 1)
            AddFilterByQueue(2, 1)
            AddFilterByQueue(10, 1, True)
            AddFilterByQueue(10, 2, True)
            AddFilterByQueue(10, 3, True)
            AddFilterByQueue(10, 4, True)
            AddFilterByQueue(3, 1)
            AddFilterByQueue(3, 2)
            AddFilterByQueue(3, 3)
            AddFilterByQueue(3, 4)
            AddFilterByQueue(41, 1)
            AddFilterByQueue(42, 1)
            AddFilterByQueue(43, 1)
            AddFilterByQueue(43, 2)
            AddFilterByQueue(43, 3)
            AddFilterByQueue(43, 4)
            AddFilterByQueue(44, 1)
            AddFilterByQueue(44, 2)
            AddFilterByQueue(44, 3)
            AddFilterByQueue(44, 4)
            AddFilterByQueue(50, 1)
            AddFilterByQueue(50, 2)
            AddFilterByQueue(50, 3)
            AddFilterByQueue(50, 4)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Создаёт фильтр по очередям, имя фильтра создаётся через StringUtils.CreditorQueueName2
        ''' </summary>
        ''' <param name="queue">Очередь</param>
        ''' <param name="part">Подочереди</param>
        ''' -----------------------------------------------------------------------------
        Private Sub AddFilterByQueue(ByVal queue As Byte, ByVal part As Byte, Optional ByVal onlyforBuilder As Boolean = False)
            ' GetFilterByQueue is called once per list, so the two lists never share an object for
            ' the same pair; the non-builder copy is named with isBuilder False and the builder
            ' copy with True.
            If Not onlyforBuilder Then m_PredefinedFilters.Add(GetFilterByQueue(queue, part, False))
            m_PredefinedFiltersBuilder.Add(GetFilterByQueue(queue, part, True))
        End Sub
        Private Function GetFilterByQueue(ByVal queue As Byte, ByVal part As Byte,
                                          ByVal isBuilder As Boolean) As Global.AMA.Filters.Core.NamedCustomDBFilter
            Dim CustomDbFilter As New Global.AMA.Filters.Core.NamedCustomDBFilter(F, GALRIRIX.AMA.Common.StringUtils.CreditorQueueName2(queue, part, isBuilder,))
            CustomDbFilter.FieldFilters.Add(ff_queue.CreateField(Global.AMA.Filters.Core.CompareNumberVariants.Equal,
                                                                    New Decimal(queue), True))

            ' The second field filter pins the sub-queue: for (43, 2) the filter holds
            ' filter_queue equal to 43 and filter_part equal to 2.
            CustomDbFilter.FieldFilters.Add(ff_part.CreateField(Global.AMA.Filters.Core.CompareNumberVariants.Equal,
                                                                New Decimal(part), True))

            Return CustomDbFilter
        End Function

        ''' <summary>
        ''' Unlike AddFilterByQueue, adds the same object to both lists and makes no builder-only
        ''' distinction.
        ''' </summary>
        Protected Sub AddFilterToPredefined(ByVal filter As Global.AMA.Filters.Core.NamedCustomDBFilter)
            m_PredefinedFilters.Add(filter)
            m_PredefinedFiltersBuilder.Add(filter)
        End Sub

    End Class
End Namespace
