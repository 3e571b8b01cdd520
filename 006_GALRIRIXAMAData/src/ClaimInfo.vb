''' <summary>
''' Holds one claim's figures for spreading a payment: Percent is its share of an amount, RestSum
''' the remaining debt and SumToPaid the part assigned to it. DistributeValue turns Percent into
''' money, and GetPaidPercentString reports SumToPaid as a percentage of RestSum. The file also
''' holds an exception that carries old and new folder names, and a region record with a time-zone
''' enum.
''' </summary>
Public Class ClaimInfo
    Public ClaimID As Guid
    Public Name As String
    Public CreditorName As String
    Public RestSum As Decimal
    Public Percent As Decimal
    Public queue As Byte
    Public part As Byte
    Public SumToPaid As Decimal
    Public Status As Int32 = 0
    Public DateIn As Date
    'Идентификатор кредитора, необходим, чтобы не получать его в цикле
    Public CreditorINN As String

    ''' <summary>
    ''' Stores only the id and RestSum, so every other field keeps its default and Percent and
    ''' SumToPaid start at zero.
    ''' </summary>
    Public Sub New(ByVal AClaimID As Guid, ByVal Aclaim_sum As Decimal, ByVal Aclaim_date As Date)
        ClaimID = AClaimID
        RestSum = Aclaim_sum
    End Sub

    Public Sub New(ByVal AClaimID As Guid, ByVal AName As String, ByVal ACreditorName As String, ByVal Aqueue As Byte, ByVal Apart As Byte, ByVal Aclaim_date As Date, creditorINN As String)
        ClaimID = AClaimID
        Name = AName
        CreditorName = ACreditorName
        queue = Aqueue
        part = Apart
        DateIn = Aclaim_date
        Me.CreditorINN = creditorINN
    End Sub


    Public ReadOnly Property PercentRound As Decimal
        Get
            Return Math.Round(Percent, 2)
        End Get
    End Property

    ''' <summary>
    ''' Reads Percent as a percentage of summa, so Percent 25 with summa 1000 gives 250. The result
    ''' is rounded to two decimals by Math.Round's default to-even rule.
    ''' </summary>
    Public Function DistributeValue(ByVal summa As Double) As Double
        Return Math.Round(Percent * (summa / 100), 2)
    End Function

    ''' <summary>
    ''' Exactly 100 is printed with no decimals ("100%"), and any other value is printed with two,
    ''' such as "33.33%".
    ''' </summary>
    Public Function GetPaidPercentString() As String
        Dim pp As Decimal = GetPaidPercentage()
        If pp = 100 Then
            Return String.Format("{0}%", pp)
        Else
            Return String.Format("{0:0.00}%", pp)
        End If
    End Function

    ''' <summary>
    ''' A zero RestSum counts as fully paid, which also keeps the division below from dividing by
    ''' zero. Otherwise SumToPaid becomes a percent of RestSum, cut toward zero to two decimals:
    ''' RestSum 300 and SumToPaid 100 give 33.333... and then 33.33.
    ''' </summary>
    Private Function GetPaidPercentage() As Decimal
        If RestSum = 0 Then Return 100
        Dim One_percent As Decimal = RestSum / 100
        Dim FirstOrderResult As Decimal = SumToPaid / One_percent
        'В БД идет FLOOR
        Return Math.Sign(FirstOrderResult) * Math.Floor(Math.Abs(FirstOrderResult) * 100) / 100.0
    End Function

End Class

Public Class DebtorFolderRenameException
    Inherits Exception

    Public ReadOnly OldFolderName As String
    Public ReadOnly NewFolderName As String

    Public Sub New(ByVal oldFolderName As String, ByVal newFolderName As String, ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
        Me.OldFolderName = oldFolderName
        Me.NewFolderName = newFolderName
    End Sub

End Class

Public Class RegionInfo
    Public Enum RegionTimeZoneType
        None
        UTCPlus2
        UTCPlus3
        UTCPlus4
        UTCPlus5
        UTCPlus6
        UTCPlus7
        UTCPlus8
        UTCPlus9
        UTCPlus10
        UTCPlus11
        UTCPlus12

    End Enum

    Public Property Code As String
    Public Property Name As String
    Public Property TimeZone As RegionTimeZoneType
    Public Property EfrsbRegionCode As String
    Public Property EfrsbRegionName As String
    Public Property OKATO As String

End Class
