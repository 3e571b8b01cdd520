Option Strict Off
Option Explicit On

'''<summary>DataSet of the Header table.</summary>
Public Class HeaderDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("HeaderDS")
        Me.Tables.Add("Header")
    End Sub
End Class
