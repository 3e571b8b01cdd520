' Builds a DataSet with a single ContactType table holding a type_id, a name and nine Boolean
' flags, with no key and no typed accessors.
Option Strict Off
Option Explicit On

'''<summary>DataSet of the ContactType table.</summary>
Public Class ContactTypeDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ContactTypeDS")
        ' Tables.Add(name) returns the new table, so the With block adds columns straight onto it.
        ' Callers reach it as Tables("ContactType").
        With Me.Tables.Add("ContactType").Columns
            .Add("type_id", GetType(Guid))
            .Add("name", GetType(String))
            .Add("person", GetType(Boolean))
            .Add("company", GetType(Boolean))
            .Add("bank", GetType(Boolean))
            .Add("tax", GetType(Boolean))
            .Add("judg", GetType(Boolean))
            .Add("press", GetType(Boolean))
            .Add("commissioner", GetType(Boolean))
            .Add("selfcontrol", GetType(Boolean))
            .Add("other", GetType(Boolean))
        End With
    End Sub
End Class
