Partial Class MailOutDS
End Class
