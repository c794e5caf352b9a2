''' <summary>
''' SMS marking of employees, deductees and purchasers. The index screens keep the stored
''' MarkForSMS value (a null reads as 1, not marked) in the first list column, and the
''' "Send SMS to marked" menus take the rows whose value is MarkForSMS.
''' </summary>
Public Enum BusinessSMSStatus
    MarkForSMS = 0
End Enum
