''' <summary>
''' Plain data holders with no behavior of their own. OrderInfo carries an account with a date and
''' time range, PayResult carries a response code, description and redirect URL, and inquiryOutput
''' carries an account summary that nests a statusOutput and a list of transactionsOutput rows.
''' Every value, including dates, times, balances and counts, is stored as a String, so callers
''' parse and format them themselves.
''' </summary>
Public Class OrderInfo
    Public Property OrderId As String
    Public Property requestId As String
    Public Property BankCode As String
    Public Property UniCode As String
    Public Property SecurityCode As String
    Public Property Account As String
    Public Property fromDate As String
    Public Property toDate As String
    Public Property fromTime As String
    Public Property toTime As String

End Class
Public Class PayResult

    Public Property Response_Code As String
    Public Property Response_Description As String
    Public Property Redirect_Url As String
End Class

Public Class inquiryOutput
    Public Property requestId As String
    Public Property providerId As String
    Public Property merchantId As String
    Public Property status As statusOutput
    Public Property account As String
    Public Property companyName As String
    Public Property accountType As String
    Public Property curency As String
    Public Property accountBal As String
    Public Property availableBal As String
    Public Property openningBal As String
    Public Property closingBal As String
    Public Property fromDate As String
    ''' <summary>
    ''' Totals and transaction counts are strings as well, so convert them before summing or
    ''' comparing numerically.
    ''' </summary>
    Public Property totalCredit As String
    Public Property numberCreditTransaction As String
    Public Property totalDebit As String
    Public Property toDate As String
    Public Property numberDebitTransaction As String
    Public Property fromTime As String
    Public Property toTime As String
    ''' <summary>
    ''' A public field rather than a property, and never initialized here, so it is Nothing until a
    ''' caller assigns a list; check before iterating.
    ''' </summary>
    Public transactions As List(Of transactionsOutput)

    Public Property clientIP As String
    Public Property language As String
    Public Property signature As String

End Class
Public Class transactionsOutput
    Public Property order As String
    Public Property transactionDate As String
    Public Property transactionContent As String
    Public Property mtId As String
    Public Property debit As String
    Public Property credit As String
    Public Property accountBal As String
    Public Property transactionNumber As String
    Public Property corresponsiveAccount As String
    Public Property corresponsiveAccountName As String
    ''' <summary>
    ''' Also a public field, not a property, and it stays Nothing unless a caller sets it.
    ''' </summary>
    Public agency As agencyOutput
    Public Property corresponsiveBankName As String
    Public Property corresponsiveBankId As String
    Public Property serviceBranchId As String
    Public Property serviceBankName As String
    Public Property channel As String

End Class
