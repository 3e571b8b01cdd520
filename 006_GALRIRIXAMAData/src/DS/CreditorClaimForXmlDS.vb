Option Strict Off
Option Explicit On

'''<summary>DataSet of the claim lists written to XML (CreditorClaimToXmlDAO): tables MainInfo and ClaimPawnInfo.</summary>
Public Class CreditorClaimForXmlDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("CreditorClaimForXmlDS")
        Me.Tables.Add("MainInfo")
        Me.Tables.Add("ClaimPawnInfo")
    End Sub
End Class
