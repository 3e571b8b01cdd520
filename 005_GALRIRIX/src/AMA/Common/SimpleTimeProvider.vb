' Implements ITimeProvider by returning the machine's current local time on every read of Now.
Imports GALRIRIX.AMA.Common.CS

Namespace AMA.Common
    Public Class SimpleTimeProvider
        Implements ITimeProvider

        Public ReadOnly Property Now As Date Implements ITimeProvider.Now
            Get
                Return System.DateTime.Now
            End Get
        End Property
    End Class
End Namespace
