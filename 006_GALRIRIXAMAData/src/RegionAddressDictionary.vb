' Holds a built-in reference table of the regions of the Russian Federation and serves it through
' a lazily filled module-level cache. GetAllRegion builds the list of RegionInfo records. Each
' record pairs a two-digit region Code with a Name, a TimeZone, an EfrsbRegionCode, an optional
' EfrsbRegionName and an OKATO string. Both properties fill the shared field the first time either
' is read and reuse it afterwards, so whichever is read first triggers the single build.
' AllAddressRegionDictionary then turns the cached list into a new code-to-name dictionary on
' every read, and no particular call order is required.
Imports AMA.Domain

''' <summary>
''' Because this is a Module, its members are shared and can be called without qualification, so the
''' cache field below is a single instance for the whole process.
''' </summary>
Public Module RegionAddressDictionary
    ''' <summary>
    ''' Stays Nothing until AllAddressRegion or AllAddressRegionDictionary is first read. After that
    ''' it holds the list returned by GetAllRegion and nothing here resets or replaces it. Calling
    ''' GetAllRegion directly does not read or write this field.
    ''' </summary>
    Private _allAddressRegion As IEnumerable(Of RegionInfo)


    ''' <summary>
    ''' After the first read this returns the same cached list instance every time, so all callers
    ''' share one object, and enumerating it again does not rebuild the data. This is the way to
    ''' reach TimeZone, EfrsbRegionCode, EfrsbRegionName and OKATO, because the dictionary property
    ''' keeps only Code and Name.
    ''' </summary>
    Public ReadOnly Property AllAddressRegion As IEnumerable(Of RegionInfo)
        Get
            ' The Is Nothing test is what limits the build to the first access. Every later read
            ' skips straight to the return and gets the stored list.
            If _allAddressRegion Is Nothing Then
                _allAddressRegion = GetAllRegion()
            End If
            Return _allAddressRegion
        End Get
    End Property

#Region "У нас код две цифры, а в ЕФРСБ - одна.  Поэтому нужен словарь (по коду в еДСФЕ назначаем код в ЕФРСБ"

    ''' <summary>
    ''' Despite the heading of the region it sits in, the dictionary built here maps Code to Name
    ''' and not to the EFRSB code. For example, the key "22" gives the value "Алтайский край". A
    ''' caller who needs the EFRSB code must look up the entry in AllAddressRegion and read
    ''' EfrsbRegionCode. The cache check below repeats the one in AllAddressRegion, so reading this
    ''' property first also fills the shared field.
    ''' </summary>
    Public ReadOnly Property AllAddressRegionDictionary As Dictionary(Of String, String)
        Get
            ' This shares the cache with AllAddressRegion, so whichever property is read first
            ' pays for the single GetAllRegion call.
            If _allAddressRegion Is Nothing Then
                _allAddressRegion = GetAllRegion()
            End If
            ' ToDictionary builds a new Dictionary on every read, so a caller that adds or removes
            ' keys affects neither the cached list nor later reads, but each access repeats the 90
            ' inserts; hold the result in a local when looking up inside a loop. ToDictionary
            ' throws ArgumentException on a repeated key, so every Code in GetAllRegion must stay
            ' unique. If it is not, this property fails at read time while AllAddressRegion keeps
            ' working. Keys use the default ordinal, case-sensitive string comparison, so "1" does
            ' not match "01". A code absent from the table, such as "80", makes the indexer throw
            ' KeyNotFoundException, while TryGetValue returns False.
            Return _allAddressRegion.ToDictionary(Function(x) x.Code, Function(x) x.Name)
        End Get
    End Property

    ''' <summary>
    ''' Module members default to Public, so outside code can call this directly. Each call returns
    ''' a new list, independent of the cached one. The codes run from 01 to 79 without gaps, then
    ''' 83, 86, 87, 89, 90 through 95, and 99, giving 90 entries in all. A code in one of the gaps,
    ''' such as 80 to 82, 84, 85, 88 or 96 to 98, matches no entry. EfrsbRegionName is set only for
    ''' codes 21 and 99; every other entry leaves it at whatever RegionInfo defaults to. TimeZone is
    ''' RegionTimeZoneType.None for codes 90, 93, 94 and 95, so code that converts times must handle
    ''' that value.
    ''' </summary>
    Function GetAllRegion() As IEnumerable(Of RegionInfo)
        ' EfrsbRegionCode is stored without leading zeros, while OKATO keeps them. For example,
        ' code "22" has EfrsbRegionCode "1" but OKATO "01 000", so matching the two needs the zero
        ' padding removed or added. For most entries EfrsbRegionCode equals the first two digits
        ' of OKATO. The exceptions are codes 15, 75, 83, 86, 89, 90 to 95 and 99, which use
        ' three-digit values; code 15, for instance, has "102" against "90 000". OKATO prefixes
        ' are not unique. Code 83 ("11 100") shares the prefix 11 with code 29, and codes 86 ("71
        ' 100") and 89 ("71 140") share the prefix 71 with code 72. Grouping entries by the first
        ' two OKATO digits would therefore merge these regions.
        Return New List(Of RegionInfo) From {
            New RegionInfo With {.Code = "01", .Name = "Республика Адыгея", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "79", .OKATO = "79 000"},
            New RegionInfo With {.Code = "02", .Name = "Республика Башкортостан", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "80", .OKATO = "80 000"},
            New RegionInfo With {.Code = "03", .Name = "Республика Бурятия", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus8, .EfrsbRegionCode = "81", .OKATO = "81 000"},
            New RegionInfo With {.Code = "04", .Name = "Республика Алтай", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus7, .EfrsbRegionCode = "84", .OKATO = "84 000"},
            New RegionInfo With {.Code = "05", .Name = "Республика Дагестан", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "82", .OKATO = "82 000"},
            New RegionInfo With {.Code = "06", .Name = "Республика Ингушетия", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "26", .OKATO = "26 000"},
            New RegionInfo With {.Code = "07", .Name = "Кабардино-Балкарская Республика", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "83", .OKATO = "83 000"},
            New RegionInfo With {.Code = "08", .Name = "Республика Калмыкия", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "85", .OKATO = "85 000"},
            New RegionInfo With {.Code = "09", .Name = "Карачаево-Черкесская Республика", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "91", .OKATO = "91 000"},
            New RegionInfo With {.Code = "10", .Name = "Республика Карелия", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "86", .OKATO = "86 000"},
            New RegionInfo With {.Code = "11", .Name = "Республика Коми", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "87", .OKATO = "87 000"},
            New RegionInfo With {.Code = "12", .Name = "Республика Марий Эл", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "88", .OKATO = "88 000"},
            New RegionInfo With {.Code = "13", .Name = "Республика Мордовия", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "89", .OKATO = "89 000"},
            New RegionInfo With {.Code = "14", .Name = "Республика Саха (Якутия)", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus9, .EfrsbRegionCode = "98", .OKATO = "98 000"},
            New RegionInfo With {.Code = "15", .Name = "Республика Северная Осетия - Алания", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "102", .OKATO = "90 000"},
            New RegionInfo With {.Code = "16", .Name = "Республика Татарстан", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "92", .OKATO = "92 000"},
            New RegionInfo With {.Code = "17", .Name = "Республика Тыва", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus7, .EfrsbRegionCode = "93", .OKATO = "93 000"},
            New RegionInfo With {.Code = "18", .Name = "Удмуртская Республика", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus4, .EfrsbRegionCode = "94", .OKATO = "94 000"},
            New RegionInfo With {.Code = "19", .Name = "Республика Хакасия", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus7, .EfrsbRegionCode = "95", .OKATO = "95 000"},
            New RegionInfo With {.Code = "20", .Name = "Чеченская Республика", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "96", .OKATO = "96 000"},
            New RegionInfo With {.Code = "21", .Name = "Чувашская Республика", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "97", .EfrsbRegionName = "Чувашская Республика - Чувашия", .OKATO = "97 000"},
            New RegionInfo With {.Code = "22", .Name = "Алтайский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus7, .EfrsbRegionCode = "1", .OKATO = "01 000"},
            New RegionInfo With {.Code = "23", .Name = "Краснодарский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "3", .OKATO = "03 000"},
            New RegionInfo With {.Code = "24", .Name = "Красноярский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus7, .EfrsbRegionCode = "4", .OKATO = "04 000"},
            New RegionInfo With {.Code = "25", .Name = "Приморский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus10, .EfrsbRegionCode = "5", .OKATO = "05 000"},
            New RegionInfo With {.Code = "26", .Name = "Ставропольский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "7", .OKATO = "07 000"},
            New RegionInfo With {.Code = "27", .Name = "Хабаровский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus10, .EfrsbRegionCode = "8", .OKATO = "08 000"},
            New RegionInfo With {.Code = "28", .Name = "Амурская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus9, .EfrsbRegionCode = "10", .OKATO = "10 000"},
            New RegionInfo With {.Code = "29", .Name = "Архангельская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "11", .OKATO = "11 000"},
            New RegionInfo With {.Code = "30", .Name = "Астраханская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus4, .EfrsbRegionCode = "12", .OKATO = "12 000"},
            New RegionInfo With {.Code = "31", .Name = "Белгородская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "14", .OKATO = "14 000"},
            New RegionInfo With {.Code = "32", .Name = "Брянская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "15", .OKATO = "15 000"},
            New RegionInfo With {.Code = "33", .Name = "Владимирская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "17", .OKATO = "17 000"},
            New RegionInfo With {.Code = "34", .Name = "Волгоградская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "18", .OKATO = "18 000"},
            New RegionInfo With {.Code = "35", .Name = "Вологодская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "19", .OKATO = "19 000"},
            New RegionInfo With {.Code = "36", .Name = "Воронежская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "20", .OKATO = "20 000"},
            New RegionInfo With {.Code = "37", .Name = "Ивановская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "24", .OKATO = "24 000"},
            New RegionInfo With {.Code = "38", .Name = "Иркутская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus8, .EfrsbRegionCode = "25", .OKATO = "25 000"},
            New RegionInfo With {.Code = "39", .Name = "Калининградская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus2, .EfrsbRegionCode = "27", .OKATO = "27 000"},
            New RegionInfo With {.Code = "40", .Name = "Калужская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "29", .OKATO = "29 000"},
            New RegionInfo With {.Code = "41", .Name = "Камчатский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus12, .EfrsbRegionCode = "30", .OKATO = "30 000"},
            New RegionInfo With {.Code = "42", .Name = "Кемеровская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus7, .EfrsbRegionCode = "32", .OKATO = "32 000"},
            New RegionInfo With {.Code = "43", .Name = "Кировская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "33", .OKATO = "33 000"},
            New RegionInfo With {.Code = "44", .Name = "Костромская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "34", .OKATO = "34 000"},
            New RegionInfo With {.Code = "45", .Name = "Курганская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "37", .OKATO = "37 000"},
            New RegionInfo With {.Code = "46", .Name = "Курская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "38", .OKATO = "38 000"},
            New RegionInfo With {.Code = "47", .Name = "Ленинградская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "41", .OKATO = "41 000"},
            New RegionInfo With {.Code = "48", .Name = "Липецкая область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "42", .OKATO = "42 000"},
            New RegionInfo With {.Code = "49", .Name = "Магаданская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus11, .EfrsbRegionCode = "44", .OKATO = "44 000"},
            New RegionInfo With {.Code = "50", .Name = "Московская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "46", .OKATO = "46 000"},
            New RegionInfo With {.Code = "51", .Name = "Мурманская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "47", .OKATO = "47 000"},
            New RegionInfo With {.Code = "52", .Name = "Нижегородская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "22", .OKATO = "22 000"},
            New RegionInfo With {.Code = "53", .Name = "Новгородская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "49", .OKATO = "49 000"},
            New RegionInfo With {.Code = "54", .Name = "Новосибирская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus7, .EfrsbRegionCode = "50", .OKATO = "50 000"},
            New RegionInfo With {.Code = "55", .Name = "Омская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus6, .EfrsbRegionCode = "52", .OKATO = "52 000"},
            New RegionInfo With {.Code = "56", .Name = "Оренбургская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "53", .OKATO = "53 000"},
            New RegionInfo With {.Code = "57", .Name = "Орловская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "54", .OKATO = "54 000"},
            New RegionInfo With {.Code = "58", .Name = "Пензенская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "56", .OKATO = "56 000"},
            New RegionInfo With {.Code = "59", .Name = "Пермский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "57", .OKATO = "57 000"},
            New RegionInfo With {.Code = "60", .Name = "Псковская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "58", .OKATO = "58 000"},
            New RegionInfo With {.Code = "61", .Name = "Ростовская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "60", .OKATO = "60 000"},
            New RegionInfo With {.Code = "62", .Name = "Рязанская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "61", .OKATO = "61 000"},
            New RegionInfo With {.Code = "63", .Name = "Самарская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus4, .EfrsbRegionCode = "36", .OKATO = "36 000"},
            New RegionInfo With {.Code = "64", .Name = "Саратовская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus4, .EfrsbRegionCode = "63", .OKATO = "63 000"},
            New RegionInfo With {.Code = "65", .Name = "Сахалинская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus11, .EfrsbRegionCode = "64", .OKATO = "64 000"},
            New RegionInfo With {.Code = "66", .Name = "Свердловская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "65", .OKATO = "65 000"},
            New RegionInfo With {.Code = "67", .Name = "Смоленская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "66", .OKATO = "66 000"},
            New RegionInfo With {.Code = "68", .Name = "Тамбовская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "68", .OKATO = "68 000"},
            New RegionInfo With {.Code = "69", .Name = "Тверская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "28", .OKATO = "28 000"},
            New RegionInfo With {.Code = "70", .Name = "Томская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus7, .EfrsbRegionCode = "69", .OKATO = "69 000"},
            New RegionInfo With {.Code = "71", .Name = "Тульская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "70", .OKATO = "70 000"},
            New RegionInfo With {.Code = "72", .Name = "Тюменская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "71", .OKATO = "71 000"},
            New RegionInfo With {.Code = "73", .Name = "Ульяновская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus4, .EfrsbRegionCode = "73", .OKATO = "73 000"},
            New RegionInfo With {.Code = "74", .Name = "Челябинская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "75", .OKATO = "75 000"},
            New RegionInfo With {.Code = "75", .Name = "Забайкальский край", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus9, .EfrsbRegionCode = "101", .OKATO = "76 000"},
            New RegionInfo With {.Code = "76", .Name = "Ярославская область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "78", .OKATO = "78 000"},
            New RegionInfo With {.Code = "77", .Name = "г. Москва", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "45", .OKATO = "45 000"},
            New RegionInfo With {.Code = "78", .Name = "г. Санкт-Петербург", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "40", .OKATO = "40 000"},
            New RegionInfo With {.Code = "79", .Name = "Еврейская автономная область", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus10, .EfrsbRegionCode = "99", .OKATO = "99 000"},
            New RegionInfo With {.Code = "83", .Name = "Ненецкий автономный округ", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "200", .OKATO = "11 100"},
            New RegionInfo With {.Code = "86", .Name = "Ханты-Мансийский автономный округ - Югра", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "103", .OKATO = "71 100"},
            New RegionInfo With {.Code = "87", .Name = "Чукотский автономный округ", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus12, .EfrsbRegionCode = "77", .OKATO = "77 000"},
            New RegionInfo With {.Code = "89", .Name = "Ямало-Ненецкий автономный округ", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "104", .OKATO = "71 140"},
            New RegionInfo With {.Code = "90", .Name = "Запорожская область", .TimeZone = RegionInfo.RegionTimeZoneType.None, .EfrsbRegionCode = "204", .OKATO = "23 000"},
            New RegionInfo With {.Code = "91", .Name = "Республика Крым", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "202", .OKATO = "35 000"},
            New RegionInfo With {.Code = "92", .Name = "г. Севастополь", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus3, .EfrsbRegionCode = "201", .OKATO = "67 000"},
            New RegionInfo With {.Code = "93", .Name = "Донецкая Народная Республика", .TimeZone = RegionInfo.RegionTimeZoneType.None, .EfrsbRegionCode = "205", .OKATO = "21 000"},
            New RegionInfo With {.Code = "94", .Name = "Луганская Народная Республика", .TimeZone = RegionInfo.RegionTimeZoneType.None, .EfrsbRegionCode = "206", .OKATO = "43 000"},
            New RegionInfo With {.Code = "95", .Name = "Херсонская область", .TimeZone = RegionInfo.RegionTimeZoneType.None, .EfrsbRegionCode = "207", .OKATO = "74 000"},
            New RegionInfo With {.Code = "99", .Name = "г. Байконур", .TimeZone = RegionInfo.RegionTimeZoneType.UTCPlus5, .EfrsbRegionCode = "203", .EfrsbRegionName = "Иные территории, включая г.Байконур", .OKATO = "55 000"}
        }
    End Function
#End Region


End Module
