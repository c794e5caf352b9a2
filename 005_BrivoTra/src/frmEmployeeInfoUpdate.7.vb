Partial Class frmEmployeeInfoUpdate

    ''' <summary>
    ''' FeatureIDs of [Enterprize Feature Management] rows (stored encrypted) for the PF and PT rules
    ''' set at the employee master. Declared with the form that reads them, so that the name is not
    ''' taken for the gratuity Form S report class.
    ''' </summary>
    Public Enum FORMS
        CUSTOMIZED_PF_RULE_AT_EMPLOYEE_MASTER = 7
        CUSTOMIZED_PT_RULE_AT_EMPLOYEE_MASTER = 9
    End Enum
End Class
