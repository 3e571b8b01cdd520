Partial Class DocumentGroupValuesDS
End Class
