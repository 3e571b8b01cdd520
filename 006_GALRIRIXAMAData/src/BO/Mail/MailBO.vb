' Declares MailBO in the BO.Mail namespace with no members.
Option Explicit On
Option Strict On

Namespace BO.Mail
Public Class MailBO

End Class
End Namespace
