Namespace Global.GALRIRIX.AMA.Domain.Mails
    ''' <summary>
    ''' State of the reply awaited for an outgoing letter (the _status column of MailOut lists).
    ''' </summary>
    Public Enum MailOutResponseState As Short
        ''' <summary>No reply is awaited.</summary>
        NotExpected = 0
        ''' <summary>A reply is awaited and its date has not passed.</summary>
        Waiting = 1
        ''' <summary>The reply has come.</summary>
        Received = 2
        ''' <summary>The awaited reply date has passed with no reply.</summary>
        Overdue = 3
    End Enum
End Namespace
