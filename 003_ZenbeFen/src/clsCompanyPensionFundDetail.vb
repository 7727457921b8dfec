''' <summary>
''' The details of a source company pension fund that the migration carries over: the NEST employer
''' reference of its beneficiary, its auto-enrolment group and its payment source.
''' </summary>
Public Class clsCompanyPensionFundDetail

    Public Property NESTEmployerRef As String = ""
    Public Property FKAEGroup As Integer
    Public Property FKPaymentSource As Integer

End Class
