Partial Class ContactDS

    Partial Class ContactDataTable

    End Class

End Class
