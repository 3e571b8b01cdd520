' Builds a DataSet with one ViewManagerProcedureList table that has no columns of its own; its
' schema comes from whatever fills it.
Option Strict Off
Option Explicit On

'''<summary>DataSet of the ViewManagerProcedureList table.</summary>
Public Class viewManagerProcedureListDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("viewManagerProcedureListDS")
        Me.Tables.Add("ViewManagerProcedureList")
    End Sub
End Class
