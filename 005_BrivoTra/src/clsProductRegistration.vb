''' <summary>
''' Public-field classes with no logic that shape a product registration exchange: a response to an
''' OTP transaction, the registration request, its reply, and a registration details record.
''' Booleans start False, strings start as Nothing and FirstRegistrationDate starts at Date.MinValue
''' until assigned.
''' </summary>
Public Class TxnOTPResp
    Public IsSuccess As Boolean
    Public IsUserExist As Boolean
    Public IsOTPSend As Boolean
    Public ResponseMsg As String
End Class


Public Class RegisterProduct
    Public UserID As String
    Public Password As String
    Public MobileNo As String
    Public ProductCode As String
    Public OTP As String
    Public SiteKey As String
    Public MachineName As String
    Public ClientName As String
    Public City As String
    Public StateName As String

End Class

Public Class RegisterProductResp
    Public IsSuccess As Boolean
    Public ResponseMsg As String
End Class

Public Class ProductRegistrationDetails
    Public IsSuccess As Boolean
    Public ErrorMsg As String
    Public RegisteredMobileNo As String
    Public RegisteredEmailID As String
    Public ProductName As String
    Public SiteKey As String
    Public PCName As String
    Public FirstRegistrationDate As Date
    Public NoOfDaysAsOnCurrentDate As Long
End Class
