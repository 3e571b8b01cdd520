Namespace Global.AMA.Settings.Interfaces
    ''' <summary>Product settings the common library and the data layer read.</summary>
    Public Interface IAMAPSettings
        ReadOnly Property IsShowABEDO As Boolean
        ''' <summary>EFRSB publication fee in force on the date, or Nothing before the first tariff.</summary>
        Function EfirOutcomesCost(ByVal onDate As Date) As EfirOutcomeCost
    End Interface

    ''' <summary>EFRSB publication fee for a person debtor and for a company debtor.</summary>
    Public Class EfirOutcomeCost
        Public ReadOnly PersonCost As Decimal
        Public ReadOnly CompanyCost As Decimal

        Public Sub New(ByVal personCost As Decimal, ByVal companyCost As Decimal)
            Me.PersonCost = personCost
            Me.CompanyCost = companyCost
        End Sub
    End Class
End Namespace
