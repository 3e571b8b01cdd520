Namespace BO
''' <summary>
''' Категории должников
''' </summary>
Public Class DeptorCategories
    ''' <summary>
    ''' Ликвидируемый должник
    ''' </summary>
    Public Const LIQUIDATED_DEPTOR As String = "ликвидируемый должник"
    ''' <summary>
    ''' Отсутствующий должник
    ''' </summary>
    Public Const MISSING_DEPTOR As String = "отсутствующий должник"
    ''' <summary>
    ''' Градообразующая организация
    ''' </summary>
    Public Const CITYFORMING_ORGANIZATION As String = "градообразующая организация"
    ''' <summary>
    ''' Сельскохозяйственная организация
    ''' </summary>
    Public Const AGRICULTURE_ORGANIZATION As String = "сельскохозяйственная организация"
    ''' <summary>
    ''' Стратегическая организация
    ''' </summary>
    Public Const STRATEGIC_ORGANIZATION As String = "стратегическая организация"
    ''' <summary>
    ''' Должник не относится к отдельным категориям должников-юридических лиц
    ''' </summary>
    Public Const AMBIGUOUS_ORGANIZATION As String = "должник не относится к отдельным категориям должников-юридических лиц"
    ''' <summary>
    ''' Застройщик
    ''' </summary>
    Public Const DEVELOPER As String = "застройщик"
    ''' <summary>
    ''' Физическое лицо
    ''' </summary>
    Public Const Physical As String = "Физическое лицо"
End Class
End Namespace
