''' <summary>
''' Wraps a single IBApi commission report in one settable property, without any validation.
''' </summary>
Class CommissionReportEventArgs
    Public Property commissionReport As IBApi.CommissionReport
End Class
