Option Strict Off
Option Explicit On

'''<summary>DataSet of the Params table.</summary>
Public Class ParamsDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ParamsDS")
        Me.Tables.Add("Params")
    End Sub
End Class
